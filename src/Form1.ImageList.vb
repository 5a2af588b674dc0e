Imports System.Timers

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Vom Windows Forms Designer generierter Code "

    ''' <summary>
    ''' WithEvents lets methods with a Handles clause receive these check boxes' events.
    ''' </summary>
    Public WithEvents cbW50 As System.Windows.Forms.CheckBox
    Public WithEvents cbW40 As System.Windows.Forms.CheckBox
    
    ''' <summary>
    ''' Unlike the public check boxes, only code inside Form1 can use this list.
    ''' </summary>
    Private WithEvents ImageList1 As ImageList
#End Region

End Class
