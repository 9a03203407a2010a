<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmad
#Region "Windows 窗体设计器生成的代码 "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'Windows 窗体设计器所必需的
        InitializeComponent()
    End Sub
    'Windows 窗体设计器所必需的
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Name = "frmad"
    End Sub
#End Region 
End Class
