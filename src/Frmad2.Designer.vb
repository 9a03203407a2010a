<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frmad2
#Region "Windows 窗体设计器生成的代码 "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'Windows 窗体设计器所必需的
        InitializeComponent()
    End Sub
    'Windows 窗体设计器所必需的
    Public WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    '注意: 以下过程是 Windows 窗体设计器所必需的
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser
        Me.Command1 = New System.Windows.Forms.Button
        Me.Text1 = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Location = New System.Drawing.Point(0, 0)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(300, 120)
        '
        'Command1
        '
        Me.Command1.Location = New System.Drawing.Point(112, 128)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(73, 25)
        Me.Command1.TabIndex = 1
        '
        'Text1
        '
        Me.Text1.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Text1.ForeColor = System.Drawing.Color.Red
        Me.Text1.Location = New System.Drawing.Point(16, 48)
        Me.Text1.Name = "Text1"
        Me.Text1.ReadOnly = True
        Me.Text1.Size = New System.Drawing.Size(268, 29)
        Me.Text1.TabIndex = 0
        '
        'Frmad2
        '
        Me.ClientSize = New System.Drawing.Size(300, 160)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Name = "Frmad2"
        Me.Text = "接口失效提醒"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
