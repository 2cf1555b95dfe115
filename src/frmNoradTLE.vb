' Declares a Windows Forms form with no members of its own; Option Strict Off permits late binding
' and implicit narrowing conversions.
Option Strict Off
Option Explicit On
Friend Class frmNoradTLE
    Inherits System.Windows.Forms.Form

End Class
