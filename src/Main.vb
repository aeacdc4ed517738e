' Declares the designer half of the Main form: its constructor, its Dispose override, the
' WithEvents control fields, and the state that the form's handlers keep between events. The
' constructor calls InitializeComponent before anything else, so code must not touch the control
' fields before that call returns. Most state belongs to one form instance, but the UDP client and
' its receive endpoint are Shared, so a second Main would see and replace the same pair. The
' fields fall into groups: network addresses and flags, discovery buffers, a TCP listener with
' receive buffers, command literals, and one string for each fader, button and LED setting.
Imports Microsoft.VisualBasic
Imports System
Imports System.Net
Imports System.Threading
Imports System.IO.Ports
Imports System.Globalization
Imports System.Net.Sockets
Imports System.Net.NetworkInformation


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Put any extra setup after InitializeComponent, never before it. Until that call returns the
    ''' control fields below may still be Nothing, and reading one would throw a
    ''' NullReferenceException.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure MyBase.Dispose still runs when disposing the component container
        ' throws, so the base form's resources are released either way.
        Try
            ' components stays Nothing when the form holds no non-visual components, and AndAlso
            ' stops the Dispose call in that case. The disposing check leaves managed objects
            ' alone when disposing is False.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Assigning to a WithEvents field attaches every method with a matching Handles clause to the
    ''' new object and detaches them from the old one. Setting the field to Nothing stops those
    ''' handlers from running.
    ''' </summary>
    Friend WithEvents MSMenu As System.Windows.Forms.MenuStrip '= initially nothing
    Friend WithEvents MSARVIGOSetup As System.Windows.Forms.ToolStripMenuItem '= initially nothing
    Friend WithEvents MSNetworkSetup As System.Windows.Forms.ToolStripMenuItem '= initially nothing
    Friend WithEvents MSAbout As System.Windows.Forms.ToolStripMenuItem '= initially nothing
    Friend WithEvents gbARVIGOSetup As System.Windows.Forms.GroupBox '= initially nothing
    Friend WithEvents gbNetworkSetup As System.Windows.Forms.GroupBox '= initially nothing
    Friend WithEvents lbMaxLvl As System.Windows.Forms.Label '= initially nothing
    ''' <summary>
    ''' The fader label fields declared here run from 1 to 8; a second run for 9 to 16 follows
    ''' further down. The masked boxes for CID and max values are split the same way.
    ''' </summary>
    Friend WithEvents lbFaderNr1 As System.Windows.Forms.Label '= initially nothing
    Friend WithEvents lbFaderNr8 As System.Windows.Forms.Label '= initially nothing
    Friend WithEvents cbDirection1 As System.Windows.Forms.ComboBox '= initially nothing
    Friend WithEvents lbFaderNr7 As System.Windows.Forms.Label '= initially nothing
    Friend WithEvents lbFaderNr6 As System.Windows.Forms.Label '= initially nothing
    Friend WithEvents lbFaderNr5 As System.Windows.Forms.Label '= initially nothing
    Friend WithEvents lbFaderNr4 As System.Windows.Forms.Label '= initially nothing
    Friend WithEvents lbFaderNr3 As System.Windows.Forms.Label '= initially nothing
    Friend WithEvents lbFaderNr2 As System.Windows.Forms.Label '= initially nothing
    Friend WithEvents lbButtonID As System.Windows.Forms.Label '= initially nothing
    Friend WithEvents lbLEDID As System.Windows.Forms.Label '= initially nothing
    ''' <summary>
    ''' ShapeContainer1 and the LineShape fields come from the Visual Basic PowerPacks library, so
    ''' the form only builds while that assembly is referenced.
    ''' </summary>
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer '= initially nothing
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape '= initially nothing
    Friend WithEvents LineShape2 As Microsoft.VisualBasic.PowerPacks.LineShape '= initially nothing
    Friend WithEvents LineShape3 As Microsoft.VisualBasic.PowerPacks.LineShape '= initially nothing
    Friend WithEvents Button1 As System.Windows.Forms.Button '= initially nothing
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog '= initially nothing
    Friend WithEvents LineShape4 As Microsoft.VisualBasic.PowerPacks.LineShape '= initially nothing
    Friend WithEvents pbLogo1 As System.Windows.Forms.PictureBox '= initially nothing
    Friend WithEvents lbDSP As System.Windows.Forms.Label '= initially nothing
    ''' <summary>
    ''' A BackgroundWorker runs its DoWork handler on a thread-pool thread. ProgressChanged and
    ''' RunWorkerCompleted are raised back on the UI thread when the worker was started from it, so
    ''' controls should only be read or written in those two handlers.
    ''' </summary>
    Friend WithEvents BWGetSettings As System.ComponentModel.BackgroundWorker '= initially nothing
    Friend WithEvents BWConnect As System.ComponentModel.BackgroundWorker '= initially nothing
    Friend WithEvents gbArvigoSetIP As System.Windows.Forms.GroupBox '= initially nothing
    ''' <summary>
    ''' A MaskedTextBox's Text may include literal and prompt characters, depending on
    ''' TextMaskFormat. Code that reads an address or number from one of these boxes gets whatever
    ''' that format yields.
    ''' </summary>
    Friend WithEvents mtbIPArvigoNew As System.Windows.Forms.MaskedTextBox '= initially nothing
    Friend WithEvents lbIPArvigoNew As System.Windows.Forms.Label '= initially nothing
    Friend WithEvents btnSetIPArvigo As System.Windows.Forms.Button '= initially nothing
    Friend WithEvents gbDSPIP As System.Windows.Forms.GroupBox '= initially nothing
    Friend WithEvents btnSetIPDSPnew As System.Windows.Forms.Button '= initially nothing
    Friend WithEvents mtbIPDSPNew As System.Windows.Forms.MaskedTextBox '= initially nothing
    Friend WithEvents lbIPDSPNew As System.Windows.Forms.Label '= initially nothing
    Friend WithEvents gbSetIP As System.Windows.Forms.GroupBox '= initially nothing
    Friend WithEvents mtbIPArvigo As System.Windows.Forms.MaskedTextBox '= initially nothing
    Friend WithEvents lbIPArvigo As System.Windows.Forms.Label '= initially nothing
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox '= initially nothing
    Friend WithEvents btnGetSettings As System.Windows.Forms.Button '= initially nothing
    Friend WithEvents gbSetxPicoIP As System.Windows.Forms.GroupBox '= initially nothing
    Friend WithEvents btnSetxPicoIP As System.Windows.Forms.Button '= initially nothing
    Friend WithEvents mtbIPxPicoNew As System.Windows.Forms.MaskedTextBox '= initially nothing
    Friend WithEvents lbIPxPicoNew As System.Windows.Forms.Label '= initially nothing
    Friend WithEvents gbFindArvigo As System.Windows.Forms.GroupBox '= initially nothing
    Friend WithEvents btnSearchQualalio As System.Windows.Forms.Button '= initially nothing
    Friend WithEvents lbQUALALIO As System.Windows.Forms.ListBox '= initially nothing
    Friend WithEvents pbSkalaFolie As System.Windows.Forms.PictureBox '= initially nothing
    Friend WithEvents btnSendSettings As System.Windows.Forms.Button '= initially nothing
    Friend WithEvents BWSendSettings As System.ComponentModel.BackgroundWorker '= initially nothing
    Friend WithEvents SSBottom As System.Windows.Forms.StatusStrip '= initially nothing
    ''' <summary>
    ''' Setting Value on a ToolStripProgressBar outside its Minimum to Maximum range throws
    ''' ArgumentOutOfRangeException, so any progress arithmetic must stay inside that range.
    ''' </summary>
    Friend WithEvents pbProgressBar As System.Windows.Forms.ToolStripProgressBar '= initially nothing
    ''' <summary>
    ''' A Forms timer only raises Tick while it is Enabled and the message loop is pumping. Long
    ''' work on the UI thread therefore delays every pending tick instead of running it in parallel.
    ''' </summary>
    Friend WithEvents TimerSendSettings As System.Windows.Forms.Timer '= initially nothing
    Friend WithEvents TimerGetSettings As System.Windows.Forms.Timer '= initially nothing
    Friend WithEvents tbIPDSPSet As System.Windows.Forms.TextBox '= initially nothing
    Friend WithEvents btnGetDSPIP As System.Windows.Forms.Button '= initially nothing
    Friend WithEvents lbDSPIPaddress As System.Windows.Forms.Label '= initially nothing
    Friend WithEvents btnConnect As System.Windows.Forms.Button '= initially nothing
    Friend WithEvents btnDisconnect As System.Windows.Forms.Button '= initially nothing
    Friend WithEvents gbGetDSPIP As System.Windows.Forms.GroupBox '= initially nothing
    Friend WithEvents lbDSPortNr As System.Windows.Forms.Label '= initially nothing
    Friend WithEvents tbPortDSPSet As System.Windows.Forms.TextBox '= initially nothing
    Friend WithEvents lbDSPPortNew As System.Windows.Forms.Label '= initially nothing
    Friend WithEvents cbPortNew As System.Windows.Forms.ComboBox '= initially nothing
    Friend WithEvents tbCommandTest As System.Windows.Forms.TextBox '= initially nothing
    Friend WithEvents Button4 As System.Windows.Forms.Button '= initially nothing
    Friend WithEvents tbOut As System.Windows.Forms.TextBox '= initially nothing
    Friend WithEvents Button5 As System.Windows.Forms.Button '= initially nothing
    Friend WithEvents mtbF5max As System.Windows.Forms.MaskedTextBox '= initially nothing
    Friend WithEvents mtbF4max As System.Windows.Forms.MaskedTextBox '= initially nothing
    Friend WithEvents mtbF3max As System.Windows.Forms.MaskedTextBox '= initially nothing
    Friend WithEvents mtbF2max As System.Windows.Forms.MaskedTextBox '= initially nothing
    Friend WithEvents mtbF1max As System.Windows.Forms.MaskedTextBox '= initially nothing
    Friend WithEvents mtbF8max As System.Windows.Forms.MaskedTextBox '= initially nothing
    Friend WithEvents mtbF7max As System.Windows.Forms.MaskedTextBox '= initially nothing
    Friend WithEvents mtbF6max As System.Windows.Forms.MaskedTextBox '= initially nothing
    Friend WithEvents mtbF8CID As System.Windows.Forms.MaskedTextBox '= initially nothing
    Friend WithEvents mtbF7CID As System.Windows.Forms.MaskedTextBox '= initially nothing
    Friend WithEvents mtbF6CID As System.Windows.Forms.MaskedTextBox '= initially nothing
    Friend WithEvents mtbF5CID As System.Windows.Forms.MaskedTextBox '= initially nothing
    Friend WithEvents mtbF4CID As System.Windows.Forms.MaskedTextBox '= initially nothing
    Friend WithEvents mtbF3CID As System.Windows.Forms.MaskedTextBox '= initially nothing
    Friend WithEvents mtbF2CID As System.Windows.Forms.MaskedTextBox '= initially nothing
    Friend WithEvents mtbF1CID As System.Windows.Forms.MaskedTextBox '= initially nothing
    Friend WithEvents lbCtrId1 As System.Windows.Forms.Label '= initially nothing
    Friend WithEvents mtbLED4ID As System.Windows.Forms.MaskedTextBox '= initially nothing
    Friend WithEvents mtbLED3ID As System.Windows.Forms.MaskedTextBox '= initially nothing
    Friend WithEvents mtbLED2ID As System.Windows.Forms.MaskedTextBox '= initially nothing
    Friend WithEvents mtbLED1ID As System.Windows.Forms.MaskedTextBox '= initially nothing
    Friend WithEvents mtbBtn4ID As System.Windows.Forms.MaskedTextBox '= initially nothing
    Friend WithEvents mtbBtn3ID As System.Windows.Forms.MaskedTextBox '= initially nothing
    Friend WithEvents mtbBtn2ID As System.Windows.Forms.MaskedTextBox '= initially nothing
    Friend WithEvents mtbBtn1ID As System.Windows.Forms.MaskedTextBox '= initially nothing
    Friend WithEvents lbBtnPreset2 As System.Windows.Forms.Label '= initially nothing
    Friend WithEvents lbBtnPreset1 As System.Windows.Forms.Label '= initially nothing
    ''' <summary>
    ''' Four check boxes, four preset combo boxes and four direction combo boxes are declared,
    ''' against five button ID and five LED ID boxes.
    ''' </summary>
    Friend WithEvents cbx4 As System.Windows.Forms.CheckBox '= initially nothing
    Friend WithEvents cbx3 As System.Windows.Forms.CheckBox '= initially nothing
    Friend WithEvents cbx2 As System.Windows.Forms.CheckBox '= initially nothing
    Friend WithEvents cbx1 As System.Windows.Forms.CheckBox '= initially nothing
    Friend WithEvents cbDirection2 As System.Windows.Forms.ComboBox '= initially nothing
    Friend WithEvents cbPreset4 As System.Windows.Forms.ComboBox '= initially nothing
    Friend WithEvents cbPreset3 As System.Windows.Forms.ComboBox '= initially nothing
    Friend WithEvents cbPreset2 As System.Windows.Forms.ComboBox '= initially nothing
    Friend WithEvents cbPreset1 As System.Windows.Forms.ComboBox '= initially nothing
    Friend WithEvents cbDirection4 As System.Windows.Forms.ComboBox '= initially nothing
    Friend WithEvents cbDirection3 As System.Windows.Forms.ComboBox '= initially nothing
    Friend WithEvents lbDirection As System.Windows.Forms.Label '= initially nothing
    Friend WithEvents lbPreset As System.Windows.Forms.Label '= initially nothing
    Friend WithEvents Button6 As System.Windows.Forms.Button '= initially nothing
    Friend WithEvents btnIdentify As System.Windows.Forms.Button '= initially nothing
    Friend WithEvents BWDisconnect As System.ComponentModel.BackgroundWorker '= initially nothing
    ''' <summary>
    ''' TimerDisconnect, TimerConnect and TimerIdentify are UI-thread timers like TimerSendSettings and
    ''' TimerGetSettings.
    ''' </summary>
    Friend WithEvents TimerDisconnect As System.Windows.Forms.Timer '= initially nothing
    Friend WithEvents TimerConnect As System.Windows.Forms.Timer '= initially nothing
    Friend WithEvents gbNetworkAdapter As System.Windows.Forms.GroupBox '= initially nothing
    Friend WithEvents lbNetworkAdapter As System.Windows.Forms.ListBox '= initially nothing
    ''' <summary>
    ''' The fields from here down lack the initial-value remark, but they start as Nothing all the
    ''' same, because reference-type fields default to Nothing.
    ''' </summary>
    Friend WithEvents BWGetIPDSP As System.ComponentModel.BackgroundWorker
    Friend WithEvents TimerDSPIP As System.Windows.Forms.Timer
    Friend WithEvents gbFWVersion As System.Windows.Forms.GroupBox
    Friend WithEvents tbFWVersion As System.Windows.Forms.TextBox
    Friend WithEvents btnGetFWVersion As System.Windows.Forms.Button
    Friend WithEvents lbFWVersion As System.Windows.Forms.Label
    Friend WithEvents lbDisconnectInfo2 As System.Windows.Forms.Label
    Friend WithEvents lbDisconnectInfo1 As System.Windows.Forms.Label
    Friend WithEvents BWSetDSPIP As System.ComponentModel.BackgroundWorker
    Friend WithEvents BWIdentify As System.ComponentModel.BackgroundWorker
    Friend WithEvents TimerIdentify As System.Windows.Forms.Timer
    Friend WithEvents lbHeartbeatID As System.Windows.Forms.Label
    Friend WithEvents lbHeartbeat As System.Windows.Forms.Label
    Friend WithEvents cbHeartbeat As System.Windows.Forms.CheckBox
    Friend WithEvents mtbHeartbeat As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lbCtrId2 As System.Windows.Forms.Label
    Friend WithEvents mtbF16CID As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mtbF15CID As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mtbF14CID As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mtbF13CID As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mtbF12CID As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mtbF11CID As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mtbF10CID As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mtbF9CID As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mtbF16max As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mtbF15max As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mtbF14max As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mtbF13max As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mtbF12max As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mtbF11max As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mtbF10max As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mtbF9max As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lbFaderNr16 As System.Windows.Forms.Label
    Friend WithEvents lbFaderNr15 As System.Windows.Forms.Label
    Friend WithEvents lbFaderNr14 As System.Windows.Forms.Label
    Friend WithEvents lbFaderNr13 As System.Windows.Forms.Label
    Friend WithEvents lbFaderNr12 As System.Windows.Forms.Label
    Friend WithEvents lbFaderNr11 As System.Windows.Forms.Label
    Friend WithEvents lbFaderNr10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lbFaderNr9 As System.Windows.Forms.Label
    ''' <summary>
    ''' mtbBtn5ID and mtbLED5ID add a fifth button ID and LED ID. No fifth preset combo, direction
    ''' combo or check box is declared beside them.
    ''' </summary>
    Friend WithEvents mtbBtn5ID As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mtbLED5ID As System.Windows.Forms.MaskedTextBox
    Friend WithEvents LineShape5 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents lbFaderBank2 As System.Windows.Forms.Label
    Friend WithEvents lbFaderBank1 As System.Windows.Forms.Label
    Friend WithEvents cbFaderbank As System.Windows.Forms.CheckBox
    Friend WithEvents btnRefreshNetwork As System.Windows.Forms.Button

    'IP variables
    'Variables for Deice discovery
    Dim cultInfo As System.Globalization.CultureInfo
    ''' <summary>
    ''' Starts at zero for each new form instance. It is an Integer, so incrementing it past
    ''' Integer.MaxValue throws OverflowException under default checked arithmetic.
    ''' </summary>
    Dim time As Integer = 0
    ''' <summary>
    ''' Declared without an As clause, so its type is Object and every member access on it is
    ''' late-bound. This only compiles while Option Strict is Off.
    ''' </summary>
    Dim IPGlobalProperties

    'Global Boolean variables
    Dim test As Boolean = False
    ''' <summary>
    ''' success, Germany, Nexia, IPDSPchanged, Multinetwork, IPSelected and WrongAdapter have no
    ''' initializer, so they start False, the Boolean default.
    ''' </summary>
    Dim success As Boolean
    Dim finished As Boolean = False
    Dim CorrectDevice As Boolean = False
    Dim Connected As Boolean = False
    Dim Germany As Boolean
    ''' <summary>
    ''' The String fields without an initializer start as Nothing, not as an empty string. The VB =
    ''' operator treats Nothing as equal to "", but calling a member such as Length or Split on
    ''' Nothing throws.
    ''' </summary>
    Dim IPQualalio As String
    Dim IPArvigoNew As String
    Dim IPDSPchanged As Boolean 'True if the IPAdress of the DSP has changed
    Dim IPDSP As String 'Variable for the IPAdress of the DSP
    Dim IPXPico As String 'Variable for the IPAdress of the xPico
    Dim IPDSPSet As String
    Dim IPDSPSetold As String
    Dim RemotePort As String
    Dim Multinetwork As Boolean
    Dim IPSelected As Boolean
    Dim IP As String
    Dim IPArray(3) As String 'StringArray for the IP in different Bytes
    Dim IPQualalioArray(3) As String
    Dim WrongAdapter As Boolean

    ''' <summary>
    ''' Shared, so one UdpClient and one endpoint serve the whole process. Every Main instance reads
    ''' the same pair, and whichever instance assigns last replaces it for all of them.
    ''' </summary>
    Private Shared client As System.Net.Sockets.UdpClient
    Private Shared receivePoint As System.Net.IPEndPoint
    'Variables to save the IPs detected from the Arvigo
    Dim IP_UDP(1000) As String
    Dim MAC_UDP(1000) As String
    'Variables to save the IPs of the xPicos detected from the cloud
    Dim XpicoDevices(10) As String

    'Variables for TELNET communication
    Dim TcpListener As System.Net.Sockets.TcpListener = New System.Net.Sockets.TcpListener(23)
    Dim remoteIPAddress As System.Net.IPAddress
    Dim ep As System.Net.IPEndPoint
    Dim tnSocket As System.Net.Sockets.Socket
    Dim Command As String
    Dim SendBytes As Byte()
    ''' <summary>
    ''' inStream holds 10001 bytes and bytes holds 100000, because VB array bounds are inclusive. A
    ''' single Socket.Receive into either one returns at most that many bytes.
    ''' </summary>
    Dim inStream(10000) As Byte
    Dim returndata As String
    Dim bytes(99999) As Byte

    'Variables for data validation
    Dim AllValid(50) As Boolean
    Dim FaderValue As String

    'Commands for communication to Symetrix device
    Dim StartCommunication As String = "NAK"
    Dim OpenSetup As String = "&set1:"
    Dim CloseSetup As String = "&set0:"
    Dim GetAll As String = "#]"
    Dim Identify As String = "#)"
    Dim GetFW As String = "#|"
    ''' <summary>
    ''' FWVersion starts as an empty string rather than Nothing, so it can be shown or appended to
    ''' before any version has been read.
    ''' </summary>
    Dim FWVersion As String = ""
    Dim ButtonDirection As String = "#?"
    Dim ButtonPreset As String = "#%"
    Dim answer As String
    ''' <summary>
    ''' Fader1 to Fader16 and Fader1max to Fader16max start as Nothing until something assigns them.
    ''' </summary>
    Dim Fader1 As String
    Dim Fader2 As String
    Dim Fader3 As String
    Dim Fader4 As String
    Dim Fader5 As String
    Dim Fader6 As String
    Dim Fader7 As String
    Dim Fader8 As String
    Dim Fader9 As String
    Dim Fader10 As String
    Dim Fader11 As String
    Dim Fader12 As String
    Dim Fader13 As String
    Dim Fader14 As String
    Dim Fader15 As String
    Dim Fader16 As String

    Dim Fader1max As String
    Dim Fader2max As String
    Dim Fader3max As String
    Dim Fader4max As String
    Dim Fader5max As String
    Dim Fader6max As String
    Dim Fader7max As String
    Dim Fader8max As String
    Dim Fader9max As String
    Dim Fader10max As String
    Dim Fader11max As String
    Dim Fader12max As String
    Dim Fader13max As String
    Dim Fader14max As String
    Dim Fader15max As String
    Dim Fader16max As String

    ''' <summary>
    ''' Five button and LED ID fields exist, but only four preset and four direction fields. Index 5
    ''' has no preset or direction value.
    ''' </summary>
    Dim Button1ID As String
    Dim Button2ID As String
    Dim Button3ID As String
    Dim Button4ID As String
    Dim Button5ID As String
    Dim Button1Preset As String
    Dim Button2Preset As String
    Dim Button3Preset As String
    Dim Button4Preset As String
    Dim Button1Dir As String
    Dim Button2Dir As String
    Dim Button3Dir As String
    Dim Button4Dir As String
    Dim LED1ID As String
    Dim LED2ID As String
    Dim LED3ID As String
    Dim LED4ID As String
    Dim LED5ID As String


    ''' <summary>
    ''' DSP, Heartbeat, HeartbeatID and Faderbank start as Nothing until something assigns them.
    ''' </summary>
    Dim DSP As String
    Dim Heartbeat As String
    Dim HeartbeatID As String
    Dim Faderbank As String

    ' Fader command variables
    Dim FaderIDCmd As String = "#*"
    Dim ButtonIDCmd As String = "#&"
    Dim ButtonDirCmd As String = "#?"
    Dim ButtonPresetCmd As String = "#%"
    Dim HeartbeatCmd As String = "#<"
    Dim SelectDSPCmd As String = "#$"
    Dim LEDIDCmd As String = "#("
    Dim FadermaxCmd As String = "#["
    ''' <summary>
    ''' FaderbankCmd is the single character that begins every other # literal here, for example
    ''' "#*" and "#[". A reply or command cannot be told apart from the others by checking for this
    ''' prefix alone.
    ''' </summary>
    Dim FaderbankCmd As String = "#"


    'Variables for the Block setting
    Dim FaderBlockSet As String = ""
    Dim ButtonCmd As String = "!Button"
    Dim ButtonBlockSet As String = ""
    Dim DSPSystemSet As String = ""
    Dim DSPTesiraSet As String = "!System0]"
    Dim DSPNexiaSet As String = ""
    Dim Nexia As Boolean
    Dim LEDBlockSet As String = ""
    ''' <summary>
    ''' These three flags are set to False explicitly, which is the same value an uninitialized
    ''' Boolean would have.
    ''' </summary>
    Dim WrongDevice As Boolean = False
    Dim IPvalid As Boolean = False
    Dim QualalioFound As Boolean = False

    Dim PIwebpage As String = "www.vendor.example"

End Class
