' Monitors a server for failed interfaces and lets the user claim or clear them. Timer2 counts
' ticks toward an automatic check, and Command5 can request one immediately; both do this by
' enabling Timer1, which fetches the failure list once and then disables itself. When the list is
' non-empty, Timer3 polls the server for who is handling it. The form-level fields carry state
' between these timers and buttons.
Option Strict Off
Option Explicit On
Friend Class frmjkreport
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Snapshot of Text1 taken after the last fetch, compared against the next result to detect
    ''' changes.
    ''' </summary>
    Dim jkstr As String
    ''' <summary>
    ''' Number of Timer2 ticks since the last check; Timer1 queries once it exceeds 11.
    ''' </summary>
    Dim timenum As Short
    ''' <summary>
    ''' Set to 1 to make Timer1's next tick query regardless of timenum; cleared after the query.
    ''' </summary>
    Dim checknow As Short
    ''' <summary>
    ''' 0 while the current entries are unclaimed; Timer3 sets it to 1 when someone other than
    ''' myname claims them.
    ''' </summary>
    Dim chuliflag As Short
    ''' <summary>
    ''' Sends two requests in order, stopping at the first that returns "HttpFalse". If the second
    ''' request fails, the box and jkstr are already cleared, but Label3 and Timer3 keep their
    ''' state.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        On Error Resume Next
        Dim urlstr As String
        Dim html As String
        
        If Text1.Text = "" Then
            MessageBox.Show("并无处理必要")
            Exit Sub
        End If
        
        urlstr = URL() & "?action=sxjkdele"
        html = GetHttpInfo(urlstr)
        html = guolvad(html)
        
        If html = "HttpFalse" Then
            Mbox.Show()
            Exit Sub
        End If
        
        html = System.Web.HttpUtility.UrlDecode(html)
        
        Text1.Text = ""
        jkstr = ""
        
        urlstr = URL() & "?action=bianjizhiban"
        html = GetHttpInfo(urlstr)
        html = guolvad(html)
        
        If html = "HttpFalse" Then
            Mbox.Show()
            Exit Sub
        End If
        
        html = System.Web.HttpUtility.UrlDecode(html)
        
        Label3.Text = "暂未发现接口问题"
        Timer3.Enabled = False
        
        MessageBox.Show("已清除！")
        
    End Sub
    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        On Error Resume Next
        Dim urlstr As String
        Dim html As String
        
        If Text1.Text = "" Then
            MessageBox.Show("并无处理必要")
            Exit Sub
        End If
        
        ' myname is passed as the c parameter so the server records the current user as the
        ' handler.
        urlstr = URL() & "?action=zhibanren&c=" & myname
        html = GetHttpInfo(urlstr)
        html = guolvad(html)
        
        If html = "HttpFalse" Then
            Mbox.Show()
            Exit Sub
        End If
        
        html = System.Web.HttpUtility.UrlDecode(html)

        Label3.Text = "接口问题正由" & myname & "在处理"
        
    End Sub
    Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
        ' Resetting timenum here makes a restarted countdown always run the full 12 ticks.
        Timer2.Enabled = True
        timenum = 0
        Label2.Text = "离下次自检还有120秒"
        Command4.Enabled = True
        Label1.Text = "已启动（每隔2分钟检查一次）"
    End Sub
    Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
        ' Timer3 is not stopped here, so polling for the handler continues while the automatic
        ' checks are off.
        Timer1.Enabled = False
        Timer2.Enabled = False
        Command4.Enabled = False
        Command3.Enabled = True
        Command5.Enabled = True
        Label1.Text = "当前没有启动检查"
        Label2.Text = ""
    End Sub
    Private Sub Command5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command5.Click
        ' Enabling Timer1 with checknow set makes its next tick query immediately.
        ' Command4.Enabled is then used to tell whether automatic checking is running.
        checknow = 1
        Timer1.Enabled = True
        If Command4.Enabled = False Then
            Label2.Text = "刚进行了一次检查,但目前没有启动自检"
            Exit Sub
        End If
        Label2.Text = "刚进行了一次检查,离下次自检还有120秒"
    End Sub
    Private Sub frmjkreport_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        
        ' Places the form to the right of default_Renamed, offset by frmad's width plus 300 twips,
        ' with the size given in twips.
        Left = CInt(Microsoft.VisualBasic.Compatibility.VB6.Support.TwipsToPixelsX(Microsoft.VisualBasic.Compatibility.VB6.Support.PixelsToTwipsX(default_Renamed.Left) + Microsoft.VisualBasic.Compatibility.VB6.Support.PixelsToTwipsX(frmad.Width) + 300))
        Top = default_Renamed.Top
        Width = CInt(Microsoft.VisualBasic.Compatibility.VB6.Support.TwipsToPixelsX(6800))
        Height = CInt(Microsoft.VisualBasic.Compatibility.VB6.Support.TwipsToPixelsY(7110))
        Label1.Text = "已启动（每隔2分钟检查一次）"
        Label2.Text = "离下次自检还有120秒"
        jkstr = ""
    End Sub
    ''' <summary>
    ''' Timer1 fires every second but queries only when timenum exceeds 11 (12 Timer2 ticks, 120 s)
    ''' or checknow is 1. Every other tick returns without doing anything.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
        Dim i As Short
        Dim html As String
        Dim urlstr As String
        Dim sx() As String
        
        If (timenum > 11) Or (checknow = 1) Then
            On Error Resume Next
            
            urlstr = URL() & "?action=sxjkinfo"
            html = GetHttpInfo(urlstr)
            html = guolvad(html)
            
            If html = "HttpFalse" Then
                Mbox.Show()
                timenum = 0
                Timer1.Enabled = False
                Exit Sub
            End If
            
            html = System.Web.HttpUtility.UrlDecode(html)

            ' For example, "a#b#" splits into "a", "b" and a trailing "", and the empty piece is
            ' skipped.
            sx = Split(html, "#")
            For i = 0 To UBound(sx)
                ' A non-empty entry is appended only if it does not already occur anywhere in the
                ' box, so repeats and text already contained in the list are skipped.
                If sx(i) <> "" And InStr(Text1.Text, sx(i)) <= 0 Then
                    Text1.Text = Text1.Text & sx(i) & vbCrLf
                End If
            Next i
            
            ' The alert and beep fire only when the list has changed since the previous fetch, so
            ' an unchanged result stays silent. New entries are unclaimed until Timer3 hears otherwise.
            If jkstr <> Text1.Text Then
                chuliflag = 0
                Frmad2.Show()
                Frmad2.Text1.Visible = True
                Frmad2.Text1.Text = "管理员请注意，有接口失效！"
                Frmad2.WebBrowser1.Visible = False
                Frmad2.Command1.Visible = False
                Beep()
            End If
            
            ' Timer1 disables itself after each query, so every enable produces exactly one fetch.
            jkstr = Text1.Text
            timenum = 0
            checknow = 0
            Timer1.Enabled = False
            
            ' A non-empty list starts Timer3 polling for whoever is handling it.
            If jkstr <> "" Then
                Me.BringToFront()
                Timer3.Enabled = True
            End If
            
            
        End If
    End Sub
    Private Sub Timer2_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer2.Tick
        timenum = timenum + 1
        ' For example, at timenum 1 the label shows (12 - 1) * 10 = 110 seconds.
        Label2.Text = "离下次自检还有" & (12 - timenum) * 10 & "秒"
        ' From the 12th tick onward Timer1 is enabled. Timer1 then resets timenum to 0 after its
        ' query.
        If timenum > 11 Then
            Timer1.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Polls for the current handler. Any reply other than "false" names the claimant. A "false"
    ''' reply keeps the list while it is non-empty and unclaimed; otherwise it clears the list and
    ''' stops polling.
    ''' </summary>
    Private Sub Timer3_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer3.Tick
        On Error Resume Next
        Dim urlstr As String
        Dim html As String
        
        urlstr = URL() & "?action=whozhiban"
        html = GetHttpInfo(urlstr)
        html = guolvad(html)
        If html = "HttpFalse" Then
            Mbox.Show()
            Timer3.Enabled = False
            Exit Sub
        End If

        html = System.Web.HttpUtility.UrlDecode(html)
        
        If html <> "false" Then
            Label3.Text = "接口问题正由" & html & "在处理"
            If html <> myname Then
                ' After another person has claimed the issue, a later "false" clears the list and
                ' stops Timer3; chuliflag is reset whenever the list gains entries.
                chuliflag = 1
            End If
            Exit Sub
        End If
        
        ' With chuliflag still 0, nobody has claimed the entries yet, so they are kept and polling
        ' continues.
        If (Text1.Text <> "") And (chuliflag = 0) Then
            Label3.Text = "接口问题有待被处理"
            Exit Sub
        End If
        
        ' Reached when the list is empty or an earlier claimant has released it. Resetting jkstr
        ' means the next failure counts as a change and raises the alert again.
        Label3.Text = "暂未发现接口问题"
        Text1.Text = ""
        jkstr = ""
        Timer3.Enabled = False
        
    End Sub
End Class
