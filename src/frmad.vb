Option Strict Off
Option Explicit On
''' <summary>
''' The width of this form, plus a 300-twip gap, sets the report form's left edge.
''' </summary>
Friend Class frmad
    Inherits System.Windows.Forms.Form
End Class
