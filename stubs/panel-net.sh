#!/usr/bin/env bash
# Stand-in network for the panel jobs: the project's own network namespaces, joined by a bridge
# on the private 10.77.0.0/24, with the panel stand-in (stubs/Panel) running in one of them.
# Nothing is sent to any address outside these namespaces.
#   bd-app    the program, one adapter: 10.77.0.10
#   bd-app2   the program, two adapters: 10.77.0.20 and 10.78.0.20 (no panel behind it)
#   bd-panel  panel A 10.77.0.2 (00:20:4A:12:0A:01) and panel B 10.77.0.3 (00:20:4A:12:0B:02),
#             B answering another firmware text, a wrong device; their output goes to LOGDIR,
#             and A's process ID to A.pid there.
# Usage: stubs/panel-net.sh up [LOGDIR]    then: ip netns exec bd-app xvfb-run -a mono src/bin/Debug/net48/BelneDor.exe
#        stubs/panel-net.sh down
set -e
here=$(cd "$(dirname "$0")" && pwd)
logs=${2:-/tmp/belnedor-panel}

down() {
    for ns in bd-panel bd-app bd-app2; do
        ip netns pids $ns 2>/dev/null | xargs -r kill 2>/dev/null || true
        ip netns del $ns 2>/dev/null || true
        rm -rf /etc/netns/$ns
    done
}

if [ "$1" = down ]; then down; exit 0; fi
[ "$1" = up ] || { echo "usage: $0 up [LOGDIR] | down" >&2; exit 2; }
down
ip netns add bd-panel
ip -n bd-panel link set lo up
ip -n bd-panel link add br0 type bridge
ip -n bd-panel link set br0 up
ip -n bd-panel addr add 10.77.0.2/24 dev br0
ip -n bd-panel addr add 10.77.0.3/24 dev br0
for app in bd-app:10.77.0.10 bd-app2:10.77.0.20; do
    ns=${app%%:*}
    ip netns add $ns
    ip -n bd-panel link add p-$ns type veth peer name eth0 netns $ns
    ip -n bd-panel link set p-$ns master br0 up
    ip -n $ns link set lo up
    ip -n $ns addr add ${app#*:}/24 dev eth0
    ip -n $ns link set eth0 up
    ip -n $ns route add default dev eth0
    # Dns.GetHostName() resolves to the namespace's own address (ip netns exec mounts this file).
    mkdir -p /etc/netns/$ns
    printf '127.0.0.1 localhost\n%s %s\n' "${app#*:}" "$(hostname)" > /etc/netns/$ns/hosts
done
ip -n bd-app2 link add eth1 type veth peer name eth1-end
ip -n bd-app2 addr add 10.78.0.20/24 dev eth1
ip -n bd-app2 link set eth1-end up
ip -n bd-app2 link set eth1 up

mkdir -p "$logs"
panel="$here/Panel/bin/Debug/net48/Panel.exe"
ip netns exec bd-panel mono "$panel" --address 10.77.0.2 --mac 00:20:4A:12:0A:01 > "$logs/A.log" 2>&1 &
echo $! > "$logs/A.pid"
ip netns exec bd-panel mono "$panel" --address 10.77.0.3 --mac 00:20:4A:12:0B:02 --firmware OtherDevice=V2.0 > "$logs/B.log" 2>&1 &
for p in A B; do
    for i in $(seq 100); do grep -q ready "$logs/$p.log" 2>/dev/null && break; sleep 0.1; done
    grep -q ready "$logs/$p.log" || { cat "$logs/$p.log"; exit 1; }
done
