' Declares a form class that adds no members of its own to Windows Forms' Form.
Option Strict Off
Option Explicit On
Friend Class default_Renamed
    Inherits System.Windows.Forms.Form
End Class
