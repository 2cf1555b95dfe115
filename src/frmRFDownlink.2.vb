' Adds one public button field to the frmRFDownlink form class.
Option Strict Off
Option Explicit On

Partial Friend Class frmRFDownlink
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' WithEvents lets methods attach to this button's events through Handles clauses.
	''' </summary>
	Public WithEvents btnCancel As System.Windows.Forms.Button
End Class
