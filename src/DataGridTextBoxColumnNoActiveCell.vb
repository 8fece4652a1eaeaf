' A text box column whose Edit override is empty and never calls the base, so activating one of
' its cells opens no editor.
Option Strict Off
Option Explicit On

Imports System.Drawing
Imports System.Windows.Forms

	
Public Class DataGridTextBoxColumnNoActiveCell
	Inherits System.Windows.Forms.DataGridTextBoxColumn	

Protected Overrides Sub Edit(ByVal source As System.Windows.Forms.CurrencyManager, ByVal rowNum As Integer, ByVal bounds As System.Drawing.Rectangle, ByVal [readOnly] As Boolean, ByVal instantText As String, ByVal cellIsVisible As Boolean)
End Sub

End Class
