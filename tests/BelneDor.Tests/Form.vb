<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs each test on one thread that makes the main form as the program does, shows it and pumps
''' its messages, so its timers, workers and message boxes run as in the program. Under Mono the
''' form's workers report back to the first thread that made a form, so every test shares it.
''' </summary>
Public Module Form

    Private ReadOnly Jobs As New System.Collections.Concurrent.BlockingCollection(Of Action)
    Private UiThread As Thread

    Sub Run(ByVal body As Action(Of BelneDor.Main))
        Dim failure As Exception = Nothing
        Dim done As New ManualResetEventSlim
        SyncLock Jobs
            If UiThread Is Nothing Then
                UiThread = New Thread(Sub()
                                          For Each job In Jobs.GetConsumingEnumerable()
                                              job()
                                          Next
                                      End Sub) With {.IsBackground = True}
                UiThread.SetApartmentState(ApartmentState.STA)
                UiThread.Start()
            End If
        End SyncLock
        Jobs.Add(Sub()
                     Try
                         Dim main As New BelneDor.Main()
                         main.Show()
                         Application.DoEvents()
                         Try
                             body(main)
                         Finally
                             main.Dispose()
                         End Try
                     Catch ex As Exception
                         failure = ex
                     End Try
                     done.Set()
                 End Sub)
        done.Wait()
        If failure IsNot Nothing Then Throw New Xunit.Sdk.XunitException(failure.ToString())
    End Sub

    ''' <summary>Pumps messages until the condition holds; False when it never does.</summary>
    Function WaitFor(ByVal condition As Func(Of Boolean)) As Boolean
        Dim limit As Date = Now.AddMinutes(2)
        While Not condition()
            If Now > limit Then Return False
            Application.DoEvents()
            Thread.Sleep(20)
        End While
        Return True
    End Function
End Module

''' <summary>
''' Answers the message boxes that a job shows, on whatever thread shows them, and keeps their
''' captions in the order they came.
''' </summary>
Public Class Messages
    Implements IDisposable

    Public ReadOnly Captions As New List(Of String)
    Private ReadOnly Answered As New HashSet(Of Object)
    Private WithEvents Watch As New System.Windows.Forms.Timer With {.Interval = 50, .Enabled = True}

    Private Sub Watch_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Watch.Tick
        For Each box As System.Windows.Forms.Form In Application.OpenForms.Cast(Of System.Windows.Forms.Form).ToArray()
            If box.GetType().Name = "MessageBoxForm" AndAlso Answered.Add(box) Then
                Captions.Add(box.Text)
                box.BeginInvoke(New Action(AddressOf box.Close))
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Watch.Dispose()
    End Sub
End Class

Public Module Stand
    ''' <summary>A file the panel stand-ins leave in their folder (stubs/panel-net.sh).</summary>
    Private Function StandFile(ByVal name As String) As String
        Dim logs As String = If(Environment.GetEnvironmentVariable("PANEL_LOGS"), "/tmp/belnedor-panel")
        Return IO.File.ReadAllText(IO.Path.Combine(logs, name))
    End Function

    ''' <summary>What the panel stand-in named has said so far.</summary>
    Function Panel(ByVal name As String) As String
        Return StandFile(name & ".log")
    End Function

    Private Declare Function kill Lib "libc" (ByVal pid As Integer, ByVal signal As Integer) As Integer

    ''' <summary>Stops panel A's stand-in, a panel that no longer answers, or lets it go on.</summary>
    Sub Freeze(ByVal frozen As Boolean)
        kill(CInt(StandFile("A.pid")), If(frozen, 19, 18))
    End Sub
End Module
