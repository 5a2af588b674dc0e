Imports System
Imports System.Threading.Thread
Imports Microsoft.VisualBasic
Imports win

Imports Vellano.AxisMessages
Imports Vellano.Form1

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

End Class
