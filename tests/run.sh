#!/usr/bin/env bash
# Builds the program, the panel stand-in and the tests, starts the stand-ins in the project's own
# network namespaces (stubs/panel-net.sh) and runs the tests there on a virtual display.
set -e
cd "$(dirname "$0")/.."
export MONO_IOMAP=all
dotnet build tests/BelneDor.Tests
dotnet build stubs/Panel
export PANEL_LOGS=$(mktemp -d)
Xvfb -displayfd 3 -screen 0 1280x1024x24 -nolisten tcp -noreset 3>"$PANEL_LOGS/display" 2>/dev/null &
xvfb=$!
trap 'bash stubs/panel-net.sh down; kill $xvfb' EXIT
bash stubs/panel-net.sh up "$PANEL_LOGS"
for i in $(seq 100); do [ -s "$PANEL_LOGS/display" ] && break; sleep 0.1; done
export DISPLAY=:$(cat "$PANEL_LOGS/display")
ip netns exec bd-app dotnet test tests/BelneDor.Tests --no-build --filter "Category!=TwoAdapters"
ip netns exec bd-app2 dotnet test tests/BelneDor.Tests --no-build --filter "Category=TwoAdapters"
