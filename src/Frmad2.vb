Option Strict Off
Option Explicit On
''' <summary>
''' Alert window that the report form opens when its list of failed interfaces changes.
''' </summary>
Friend Class Frmad2
    Inherits System.Windows.Forms.Form
End Class
