' Holds the form's startup entry point, its disposal logic and the shared state its other members
' work on. That state includes status flags, configuration selection values, an error and warning
' buffer, fixed x-position tables and fixed-size arrays for machines, lists and ports. VB array
' declarations give the upper bound, so each array has one more slot than its declared number.
Imports Microsoft.Win32


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Form1 "

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Designer components are released only when disposing is True, meaning an explicit Dispose
    ''' rather than finalization. The base Dispose is called in both cases.
    ''' </summary>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    '>>> Windows Form Designer generated code
    Public WithEvents cbW10 As System.Windows.Forms.CheckBox
    Public WithEvents cbW20 As System.Windows.Forms.CheckBox
    Public WithEvents cbW30 As System.Windows.Forms.CheckBox
    Public WithEvents cbW60 As System.Windows.Forms.CheckBox
    '<<< End of Windows Form Designer generated code

#End Region

#Region " Startup-Prozedur "

    <STAThread()> _
    Public Shared Sub Main()
        ' Windows Forms needs the single-threaded apartment set by STAThread, and Application.Run
        ' blocks until the form closes.
        System.Windows.Forms.Application.Run(Form1)
    End Sub 'Main

#End Region

#Region "Deklarationen"

    Friend combuf(255) As Byte
    ''' <summary>
    ''' Starts at -1, which lies outside every array index range.
    ''' </summary>
    Dim selection As Integer = -1
    Dim Flag_Port As Boolean = False
    Dim Flag_List As Boolean = False
    Dim Flag_Selection As Boolean = False
    Dim Flag_Config As Boolean = False
    Dim Flag_ListModified As Boolean = False

    ''' <summary>
    ''' Flag_Idle starts True, while every other flag starts False.
    ''' </summary>
    Dim Flag_Idle As Boolean = True



    Dim CfgSetIndex As Integer
    Dim CfgSetOnlyExisting As Boolean = False
    Dim CfgSetRoboNum As Integer
    Dim CfgSetToolNum As Integer


    ''' <summary>
    ''' ERRORMAX is an upper bound, so ErrorWarnList has 256 slots, from 0 to 255.
    ''' </summary>
    Const ERRORMAX As Integer = 255
    Dim ErrorWarnList(ERRORMAX) As String



    ''' <summary>
    ''' Each table has ten slots, with used values ascending first and -1 filling the rest.
    ''' ROB75_FT1 has six values, 60 to 2353, then four -1 entries.
    ''' </summary>
    Private ROB75_FT1_xpostb() As Integer = {60, 380, 1047, 1367, 2033, 2353, -1, -1, -1, -1}
    Private ROB75_FT2_xpostb() As Integer = {273, 873, 1540, 2140, -1, -1, -1, -1, -1, -1}

    Private ROB99_FT1_xpostb() As Integer = {363, 683, 1350, 1670, 2337, 2657, 3323, 3643, -1, -1}
    Private ROB99_FT2_xpostb() As Integer = {437, 1037, 1703, 2303, 2970, 3570, -1, -1, -1, -1}

    Private ROB99_FT3_xpostb() As Integer = {150, 577, 1243, 1670, 2337, 2763, 3430, 3857, -1, -1}

    ''' <summary>
    ''' COM tables repeat ROB tables value for value. COM75_FT1 and COM75_FT4 both equal ROB75_FT1.
    ''' </summary>
    Private COM75_FT1_xpostb() As Integer = {60, 380, 1047, 1367, 2033, 2353, -1, -1, -1, -1}
    Private COM75_FT2_xpostb() As Integer = {273, 873, 1540, 2140, -1, -1, -1, -1, -1, -1}

    Private COM75_FT4_xpostb() As Integer = {60, 380, 1047, 1367, 2033, 2353, -1, -1, -1, -1}

    Private COM99_FT1_xpostb() As Integer = {363, 683, 1350, 1670, 2337, 2657, 3323, 3643, -1, -1}
    Private COM99_FT2_xpostb() As Integer = {437, 1037, 1703, 2303, 2970, 3570, -1, -1, -1, -1}

    Private COM99_FT3_xpostb() As Integer = {150, 577, 1243, 1670, 2337, 2763, 3430, 3857, -1, -1}
    Private COM99_FT4_xpostb() As Integer = {363, 683, 1350, 1670, 2337, 2657, 3323, 3643, -1, -1}
    Private COM99_FT6_xpostb() As Integer = {150, 577, 1243, 1670, 2337, 2763, 3430, 3857, -1, -1}


    Friend Automaten(255) As strucAutomat

    Friend HWAutomat As Integer = 0
    Private HWConfig As Integer = 0
    Private HWState As Integer = 0


    Private MACHConfig As Integer = 0

    ' Listen
    Friend HgPosition(7) As Integer

    Friend HgFachType(7) As Integer

    Friend ActuellXpos As Integer = 0
    Friend ActuellYpos As Integer = 0




    ''' <summary>
    ''' RobList, HWTList, ExpertList and ExpertIndex each hold 101 entries, from 0 to 100.
    ''' </summary>
    Friend RobList(100) As StructRobList
    Friend HWTList(100) As StructHWTList
    Friend ExpertList(100) As StructExpertList

    Friend ExpertIndex(100) As Short


    Friend Language As Integer = 1

    Friend FormVertOfs As Integer

    Dim TTInfo As New ToolTip

    Friend PortIndex(100) As Integer
    Friend MaxPorts As Integer = 0

#End Region


End Class
