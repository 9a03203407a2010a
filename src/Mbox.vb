Option Strict Off
Option Explicit On
''' <summary>
''' Window that the report form opens when a request to the server fails.
''' </summary>
Friend Class Mbox
    Inherits System.Windows.Forms.Form
End Class
