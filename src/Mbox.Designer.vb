<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Mbox
#Region "Windows 窗体设计器生成的代码 "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'Windows 窗体设计器所必需的
        InitializeComponent()
    End Sub
    'Windows 窗体设计器所必需的
    Public WithEvents Label1 As System.Windows.Forms.Label
    '注意: 以下过程是 Windows 窗体设计器所必需的
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(268, 40)
        Me.Label1.Text = "无法连接服务器，请检查网络后再试。"
        '
        'Mbox
        '
        Me.ClientSize = New System.Drawing.Size(300, 90)
        Me.Controls.Add(Me.Label1)
        Me.Name = "Mbox"
        Me.Text = "连接失败"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
