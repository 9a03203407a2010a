Option Strict Off
Option Explicit On
''' <summary>
''' MDI parent that the report form is shown inside at startup.
''' </summary>
Friend Class index
    Inherits System.Windows.Forms.Form
End Class
