' Declares the form's toolbar and two checkboxes with WithEvents, so Handles clauses elsewhere in
' Form1 can bind their events.
Option Strict Off
Option Explicit On 
Imports System.Timers
Partial Public Class Form1
	Inherits System.Windows.Forms.Form
#Region " Vom Windows Form Designer generierter Code "
	Private WithEvents ToolBar1 As System.Windows.Forms.ToolBar
	''' <summary>
	''' Public, unlike the toolbar, so code outside the form can reach both checkboxes.
	''' </summary>
	Public WithEvents cbW70 As System.Windows.Forms.CheckBox
	Public WithEvents cbW80 As System.Windows.Forms.CheckBox
#End Region
End Class
