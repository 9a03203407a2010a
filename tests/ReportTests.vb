Option Strict Off
Option Explicit On
' Starts the server stand-in on the port that this project's App.config names.
Public Class JkServer
    Implements IDisposable
    ''' <summary>
    ''' Temporary file whose path is passed to the server process as its last argument; Record
    ''' appends failed-interface names to it, one per line.
    ''' </summary>
    Public ReadOnly DataFile As String = Path.GetTempFileName()
    Private server As Process

    Public Sub New()
        Start()
    End Sub

    Public Sub Start()
        Dim script As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "jkserver.py")
        ' The script path and data file are quoted so that paths with spaces survive, and the port
        ' is taken from the configured URL. Error output is redirected and read asynchronously on
        ' the next line, so the child never blocks on a full pipe.
        server = Process.Start(New ProcessStartInfo("python3", String.Format("""{0}"" {1} ""{2}""", script, New Uri(URL()).Port, DataFile)) With {.UseShellExecute = False, .RedirectStandardError = True})
        server.BeginErrorReadLine()
        ' Polls at most 50 times, 100 ms apart, so about five seconds, until any reply other than
        ' "HttpFalse" comes back. If the server never answers, the loop simply ends without
        ' raising an error.
        For tries As Integer = 1 To 50
            If GetHttpInfo(URL() & "?action=whozhiban") <> "HttpFalse" Then Exit For
            Threading.Thread.Sleep(100)
        Next
    End Sub

    ''' <summary>
    ''' Waiting for exit after the kill lets Start run again on the same port, as the server-down
    ''' test does in its Finally block.
    ''' </summary>
    Public Sub [Stop]()
        server.Kill()
        server.WaitForExit()
    End Sub

    ''' <summary>
    ''' Runs once, after every test in ReportTests has shared this one fixture.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        [Stop]()
        File.Delete(DataFile)
    End Sub
End Class

''' <summary>
''' xUnit builds a new instance for each test, so the constructor and Dispose wrap every test, while
''' the JkServer fixture lives across all of them.
''' </summary>
Public Class ReportTests
    Implements IClassFixture(Of JkServer), IDisposable
    Private ReadOnly server As JkServer
    Private ReadOnly f As frmjkreport

    Public Sub New(ByVal server As JkServer)
        Me.server = server
        ' Empties the data file and sends bianjizhiban before the form exists, so that state left
        ' by an earlier test does not reach this one.
        File.WriteAllText(server.DataFile, "")
        Ask("bianjizhiban")
        f = New frmjkreport
        f.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The open forms are copied to a list first, because disposing a form changes OpenForms
        ' while it is being enumerated.
        For Each frm As Form In Application.OpenForms.Cast(Of Form)().ToList()
            frm.Dispose()
        Next
    End Sub

    Private Function Ask(ByVal action As String) As String
        ' Replies arrive URL-escaped, so they are unescaped before comparison. A failed request
        ' still reads "HttpFalse".
        Return Uri.UnescapeDataString(GetHttpInfo(URL() & "?action=" & action))
    End Function

    Private Sub Record(ByVal ParamArray interfaces() As String)
        ' Appends each name followed by LF. For example, Record("a", "b") appends "a", LF, "b",
        ' LF.
        File.AppendAllText(server.DataFile, String.Join(vbLf, interfaces) & vbLf)
    End Sub

    Private Sub Fire(ByVal handler As String)
        ' Calls the private handler by reflection with a Nothing sender and empty arguments. This
        ' runs it synchronously, without real clicks or timer events.
        GetType(frmjkreport).GetMethod(handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, New Object() {Nothing, EventArgs.Empty})
    End Sub

    Private Sub CheckNow()
        ' The countdown test shows that Timer1_Tick does the fetch and then turns Timer1 off, so
        ' this pair runs one full check at once.
        Fire("Command5_Click")
        Fire("Timer1_Tick")
    End Sub

    ' Fires a handler that shows a modal MessageBox, and closes the box from a timer.
    Private Sub Answer(ByVal handler As String)
        ' The modal box blocks inside Fire, but it still pumps messages, so this WinForms timer
        ' fires and closes every modal form. Disposing it afterwards stops it from closing later
        ' boxes.
        Dim closer As New Timer With {.Interval = 100}
        AddHandler closer.Tick, Sub()
                                    For Each box As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                                        box.Close()
                                    Next
                                End Sub
        closer.Start()
        Fire(handler)
        closer.Dispose()
    End Sub

    Private Function Alerts() As Frmad2()
        Return Application.OpenForms.OfType(Of Frmad2)().ToArray()
    End Function

    <Fact>
    Public Sub Start_ShowsReportInsideIndexRightOfFrmad()
        Dim gap As Double
        Using g As Drawing.Graphics = Drawing.Graphics.FromHwnd(IntPtr.Zero)
            ' Converts 300 twips to pixels at the screen DPI. At 96 DPI that is 300 × 96 / 1440 =
            ' 20 px.
            gap = 300 * g.DpiX / 1440
        End Using
        Assert.IsType(Of index)(f.MdiParent)
        Assert.True(f.MdiParent.Visible)
        Assert.Equal(CInt(prironex.My.MyProject.Forms.frmad.Width + gap), f.Left)
        Assert.Equal("已启动（每隔2分钟检查一次）", f.Label1.Text)
        Assert.Equal("离下次自检还有120秒", f.Label2.Text)
    End Sub

    <Fact>
    Public Sub PauseAndStart_SwitchTheCountdownAndButtons()
        Fire("Command4_Click")
        Assert.False(f.Timer2.Enabled Or f.Command4.Enabled)
        Assert.True(f.Command3.Enabled And f.Command5.Enabled)
        Assert.Equal("当前没有启动检查", f.Label1.Text)
        Fire("Command5_Click")
        Assert.Equal("刚进行了一次检查,但目前没有启动自检", f.Label2.Text)
        Fire("Command3_Click")
        Assert.True(f.Timer2.Enabled And f.Command4.Enabled)
        Assert.Equal("已启动（每隔2分钟检查一次）", f.Label1.Text)
        Assert.Equal("离下次自检还有120秒", f.Label2.Text)
        Fire("Command5_Click")
        Assert.Equal("刚进行了一次检查,离下次自检还有120秒", f.Label2.Text)
    End Sub

    <Fact>
    Public Sub Countdown_RunsTheCheckOnTheTickThatEndsIt()
        Record("a接口")
        ' Each tick takes 10 seconds off the count, so 11 ticks give 120 − 110 = 10. The twelfth
        ' tick reaches 0 and only enables Timer1; the check runs on Timer1's tick.
        For n As Integer = 1 To 11
            Fire("Timer2_Tick")
        Next
        Assert.Equal("离下次自检还有10秒", f.Label2.Text)
        Assert.False(f.Timer1.Enabled)
        Fire("Timer2_Tick")
        Assert.Equal("离下次自检还有0秒", f.Label2.Text)
        Assert.True(f.Timer1.Enabled)
        Fire("Timer1_Tick")
        Assert.Equal("a接口" & vbCrLf, f.Text1.Text)
        Assert.False(f.Timer1.Enabled)
    End Sub

    <Fact>
    Public Sub CheckNow_ListsNewInterfacesAndAlertsOnlyOnChange()
        ' With an empty data file, the check lists nothing, opens no alert and leaves Timer3 off.
        CheckNow()
        Assert.Equal("", f.Text1.Text)
        Assert.Empty(Alerts())
        Assert.False(f.Timer3.Enabled)

        Record("a接口", "b接口")
        CheckNow()
        Assert.Equal("a接口" & vbCrLf & "b接口" & vbCrLf, f.Text1.Text)
        ' Two new names in one check produce a single alert.
        Dim alert As Frmad2 = Alerts().Single()
        Assert.True(alert.Visible And alert.Text1.Visible)
        Assert.False(alert.WebBrowser1.Visible Or alert.Command1.Visible)
        Assert.Equal("管理员请注意，有接口失效！", alert.Text1.Text)
        Assert.True(f.Timer3.Enabled)

        alert.Close()
        ' The list has not changed since the last check, so no new alert opens.
        CheckNow()
        Assert.Empty(Alerts())

        Record("c接口")
        ' One added name changes the list, which appends it and opens exactly one new alert.
        CheckNow()
        Assert.Equal("a接口" & vbCrLf & "b接口" & vbCrLf & "c接口" & vbCrLf, f.Text1.Text)
        Assert.Single(Alerts())
    End Sub

    <Fact>
    Public Sub WhoHandles_FollowsTheServerAndANewIncidentWaits()
        Record("a接口")
        CheckNow()
        Fire("Timer3_Tick")
        Assert.Equal("接口问题有待被处理", f.Label3.Text)
        ' Sets a handler on the server. Timer3's next tick reads it and shows it in Label3.
        Ask("zhibanren&c=李四")
        Fire("Timer3_Tick")
        Assert.Equal("接口问题正由李四在处理", f.Label3.Text)
        ' Once the server's records are deleted and the handler is reset, the Timer3 tick clears
        ' the list and turns Timer3 off.
        Ask("sxjkdele")
        Ask("bianjizhiban")
        Fire("Timer3_Tick")
        Assert.Equal("暂未发现接口问题", f.Label3.Text)
        Assert.Equal("", f.Text1.Text)
        Assert.False(f.Timer3.Enabled)
        Alerts().Single().Close()
        CheckNow()
        Assert.Empty(Alerts())

        Record("b接口")
        CheckNow()
        Fire("Timer3_Tick")
        Assert.Equal("接口问题有待被处理", f.Label3.Text)
        Assert.Contains("b接口", f.Text1.Text)

        ' A new failure, checked before Timer3 hears that 李四 is done, still waits.
        Ask("zhibanren&c=李四")
        Fire("Timer3_Tick")
        Ask("bianjizhiban")
        Record("c接口")
        CheckNow()
        Fire("Timer3_Tick")
        Assert.Equal("接口问题有待被处理", f.Label3.Text)
        Assert.Contains("c接口", f.Text1.Text)
    End Sub

    <Fact>
    Public Sub IllHandleIt_RecordsMyname()
        Record("a接口")
        CheckNow()
        ' The handler name the server records must equal the myname setting in the test project's
        ' App.config.
        Fire("Command2_Click")
        Assert.Equal("张三", Ask("whozhiban"))
        Assert.Equal("接口问题正由张三在处理", f.Label3.Text)
    End Sub

    <Fact>
    Public Sub ClearData_EmptiesListAndServerRecords()
        Record("a接口")
        CheckNow()
        Fire("Command2_Click")
        ' Answer closes the confirmation box that Command1_Click shows. Afterwards the server
        ' returns an empty record and "false" for the handler.
        Answer("Command1_Click")
        Assert.Equal("", f.Text1.Text)
        Assert.Equal("", Ask("sxjkinfo"))
        Assert.Equal("false", Ask("whozhiban"))
        Assert.Equal("暂未发现接口问题", f.Label3.Text)
        Assert.False(f.Timer3.Enabled)
    End Sub

    <Fact>
    Public Sub EmptyList_ButtonsSendNoRequest()
        Record("a接口")
        ' With the list still empty in the form, each button only shows a box. The server keeps
        ' its record and no handler is set.
        Answer("Command2_Click")
        Answer("Command1_Click")
        Assert.Equal("false", Ask("whozhiban"))
        Assert.Equal("a接口", Ask("sxjkinfo"))
    End Sub

    <Fact>
    Public Sub ServerDown_ShowsMboxEachTime()
        ' With the server stopped, every request reads "HttpFalse". Finally restarts it so that
        ' later tests sharing the fixture still have a server.
        server.Stop()
        Try
            CheckNow()
            Assert.False(f.Timer1.Enabled)
            Application.OpenForms.OfType(Of Mbox)().Single().Close()
            For n As Integer = 1 To 12
                Fire("Timer2_Tick")
            Next
            Fire("Timer1_Tick")
            Assert.False(f.Timer1.Enabled)
            ' The tick after the count reaches zero starts a new round: 120 − 10 = 110.
            Fire("Timer2_Tick")
            Assert.Equal("离下次自检还有110秒", f.Label2.Text)
            Assert.False(f.Timer1.Enabled)
            Application.OpenForms.OfType(Of Mbox)().Single().Close()
            ' Timer3 is switched on by hand, because no alert turned it on here. A failed poll
            ' shows one Mbox and turns Timer3 off.
            f.Timer3.Enabled = True
            Fire("Timer3_Tick")
            Assert.Single(Application.OpenForms.OfType(Of Mbox)())
            Assert.False(f.Timer3.Enabled)
        Finally
            server.Start()
        End Try
    End Sub

    <Fact>
    Public Sub Replies_LoseInjectedMarkupAndFailuresReadHttpFalse()
        ' Script blocks are removed case-insensitively, then every remaining tag, then surrounding
        ' whitespace. The escaped "%23" is left as it is; only Ask unescapes.
        Assert.Equal("a%23b", guolvad("<SCRIPT type=""text/javascript"">show('<b>ad</b>')</SCRIPT><div class=""ad"">a%23b</div>" & vbCrLf))
        Assert.Equal("HttpFalse", guolvad("HttpFalse"))
        ' GetHttpInfo gives "HttpFalse" whenever the request raises a WebException.
        Assert.Equal("HttpFalse", GetHttpInfo(URL() & "?action=none"))
    End Sub
End Class
