<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class index
#Region "Windows 窗体设计器生成的代码 "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'Windows 窗体设计器所必需的
        InitializeComponent()
    End Sub
    'Windows 窗体设计器所必需的
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'index
        '
        Me.ClientSize = New System.Drawing.Size(800, 520)
        Me.IsMdiContainer = True
        Me.Name = "index"
        Me.Text = "prironex"
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
