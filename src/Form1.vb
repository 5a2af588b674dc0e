Imports System.IO
Imports Microsoft.Win32
Imports System.Threading


Partial Public Class Form1
	Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

	'Das folgende Teil der Klasse wurde vom Windows Form Designer generiert
	'den oder die Code-Elemente des Teils nicht mit einem Code-Editor, da sie
	'vom Windows Form Designer modifiziert werden.

	Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
	Friend WithEvents gbAutomat As System.Windows.Forms.GroupBox
	''' <summary>
	''' Each cbW checkbox is named after a two-digit compartment number. The declared set runs from
	''' cbW10 to cbW89, 80 boxes, and is not in numeric order. MAXWAHL allows inputs up to 99.
	''' </summary>
	Friend WithEvents cbW19 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW18 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW17 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW16 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW15 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW14 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW13 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW12 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW11 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW29 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW28 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW27 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW26 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW25 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW24 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW23 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW22 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW21 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW32 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW31 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW39 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW38 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW37 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW36 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW35 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW34 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW33 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW59 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW58 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW57 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW56 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW55 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW54 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW53 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW52 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW51 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW49 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW48 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW47 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW46 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW45 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW44 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW43 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW42 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW41 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW69 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW68 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW67 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW66 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW65 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW64 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW63 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW62 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW61 As System.Windows.Forms.CheckBox
	Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
	Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
	Friend WithEvents tbYpos As System.Windows.Forms.TextBox
	Friend WithEvents tbXpos As System.Windows.Forms.TextBox
	Friend WithEvents cbxPort As System.Windows.Forms.ComboBox
	Friend WithEvents tbActuellXpos As System.Windows.Forms.TextBox
	Friend WithEvents tbActuellYpos As System.Windows.Forms.TextBox
	Friend WithEvents lbXpos As System.Windows.Forms.Label
	Friend WithEvents lbYpos As System.Windows.Forms.Label
	Friend WithEvents lbActuellXpos As System.Windows.Forms.Label
	Friend WithEvents lbActuellYpos As System.Windows.Forms.Label
	Friend WithEvents btGotoSelection As System.Windows.Forms.Button
	Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
	Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
	Friend WithEvents miLoad As System.Windows.Forms.MenuItem
	Friend WithEvents miSave As System.Windows.Forms.MenuItem
	Friend WithEvents miAction As System.Windows.Forms.MenuItem
	Friend WithEvents miReceive As System.Windows.Forms.MenuItem
	Friend WithEvents miTransmit As System.Windows.Forms.MenuItem
	Friend WithEvents miHelp As System.Windows.Forms.MenuItem
	Friend WithEvents miInfo As System.Windows.Forms.MenuItem
	Friend WithEvents miConfigure As System.Windows.Forms.MenuItem
	Friend WithEvents tbbLoad As System.Windows.Forms.ToolBarButton
	Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
	Friend WithEvents tbbReceive As System.Windows.Forms.ToolBarButton
	Friend WithEvents tbbSave As System.Windows.Forms.ToolBarButton
	Friend WithEvents gbControl As System.Windows.Forms.GroupBox
	Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
	Friend WithEvents tbbConfigure As System.Windows.Forms.ToolBarButton
	Friend WithEvents tbbInfo As System.Windows.Forms.ToolBarButton
	Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
	Friend WithEvents tbWahl As System.Windows.Forms.TextBox
	Friend WithEvents lbWahl As System.Windows.Forms.Label
	Friend WithEvents btCopyPosition As System.Windows.Forms.Button
	Friend WithEvents btSetPosition As System.Windows.Forms.Button
	Friend WithEvents gbWahl As System.Windows.Forms.GroupBox
	Friend WithEvents gbPosition As System.Windows.Forms.GroupBox
	Friend WithEvents cbSetExisting As System.Windows.Forms.CheckBox
	Friend WithEvents tbbNew As System.Windows.Forms.ToolBarButton
	Friend WithEvents miNew As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
	Friend WithEvents lbStatus As System.Windows.Forms.Label
	Friend WithEvents tbStatus As System.Windows.Forms.TextBox
	Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
	Friend WithEvents miMode As System.Windows.Forms.MenuItem
	Friend WithEvents tbSoftware As System.Windows.Forms.TextBox
	Friend WithEvents plWahl As System.Windows.Forms.Panel
	Friend WithEvents CbOnline As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' This is System.Timers.Timer, not the Windows Forms timer. Unless SynchronizingObject is set,
    ''' Elapsed runs on a thread-pool thread, and controls must then be reached through Invoke.
    ''' </summary>
    Friend WithEvents Timer1 As System.Timers.Timer
	Friend WithEvents cbW79 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW78 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW77 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW76 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW75 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW74 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW73 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW72 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW71 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW89 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW88 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW87 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW86 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW85 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW84 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW83 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW82 As System.Windows.Forms.CheckBox
	Friend WithEvents cbW81 As System.Windows.Forms.CheckBox
	Friend WithEvents gbEbene8 As System.Windows.Forms.GroupBox
	Friend WithEvents gbEbene7 As System.Windows.Forms.GroupBox
	Friend WithEvents gbEbene6 As System.Windows.Forms.GroupBox
	Friend WithEvents gbEbene5 As System.Windows.Forms.GroupBox
	Friend WithEvents gbEbene4 As System.Windows.Forms.GroupBox
	Friend WithEvents gbEbene3 As System.Windows.Forms.GroupBox
	Friend WithEvents gbEbene2 As System.Windows.Forms.GroupBox
	Friend WithEvents gbEbene1 As System.Windows.Forms.GroupBox
	Friend WithEvents btSetAllYPos As System.Windows.Forms.Button
	Friend WithEvents btSetAllXPos As System.Windows.Forms.Button
	Friend WithEvents btShutterClose As System.Windows.Forms.Button
	Friend WithEvents btShutterOpen As System.Windows.Forms.Button
	Friend WithEvents btRondelOpen As System.Windows.Forms.Button
	Friend WithEvents btRondelClose As System.Windows.Forms.Button
	Friend WithEvents btInputs As System.Windows.Forms.Button
	Friend WithEvents btPendelLeft As System.Windows.Forms.Button
	Friend WithEvents btPendelRight As System.Windows.Forms.Button
	Friend WithEvents btKippenBack As System.Windows.Forms.Button
	Friend WithEvents btKippenFront As System.Windows.Forms.Button
	Friend WithEvents btLightOff As System.Windows.Forms.Button
	Friend WithEvents btLightOn As System.Windows.Forms.Button
	Friend WithEvents btResetXY As System.Windows.Forms.Button
	Friend WithEvents btProduktHolen As System.Windows.Forms.Button
	Friend WithEvents btGotoVorausgabeDX As System.Windows.Forms.Button
	Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
	Friend WithEvents miVerify As System.Windows.Forms.MenuItem
	Friend WithEvents tbbVerify As System.Windows.Forms.ToolBarButton
	Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
	Friend WithEvents tbbErrorList As System.Windows.Forms.ToolBarButton
	Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
	Friend WithEvents miErrorList As System.Windows.Forms.MenuItem
	Friend WithEvents btGotoAusgabe As System.Windows.Forms.Button
	Friend WithEvents btPoll As System.Windows.Forms.Button
	Friend WithEvents btReibrolle As System.Windows.Forms.Button
	Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
	Friend WithEvents miSoftwareUpdate As System.Windows.Forms.MenuItem
	Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
	Friend WithEvents tbbSoftwareUpdate As System.Windows.Forms.ToolBarButton
	Friend WithEvents btMYup As System.Windows.Forms.Button
	Friend WithEvents btMYdown As System.Windows.Forms.Button
	Friend WithEvents btMXright As System.Windows.Forms.Button
	Friend WithEvents btMXleft As System.Windows.Forms.Button
	Friend WithEvents miList As System.Windows.Forms.MenuItem
	Friend WithEvents lbsoftware As System.Windows.Forms.Label
    Friend WithEvents tbbTransmit As System.Windows.Forms.ToolBarButton
    Friend WithEvents btKippenReverse As System.Windows.Forms.Button
    Friend WithEvents miView As System.Windows.Forms.MenuItem
    Friend WithEvents miGerman As System.Windows.Forms.MenuItem
    Friend WithEvents miEnglish As System.Windows.Forms.MenuItem
    Friend WithEvents cbxExpert As System.Windows.Forms.ComboBox
    Friend WithEvents btDoExpert As System.Windows.Forms.Button
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents miInputs As System.Windows.Forms.MenuItem
    Friend WithEvents miError As System.Windows.Forms.MenuItem
    Friend WithEvents lbPLD As System.Windows.Forms.Label
    Friend WithEvents tbPLD As System.Windows.Forms.TextBox
    Friend WithEvents btOC As System.Windows.Forms.Button
    Friend WithEvents btHWT As System.Windows.Forms.Button
    Friend WithEvents tbHW As System.Windows.Forms.TextBox
    Friend WithEvents lbHW As System.Windows.Forms.Label
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents miLoadErrorList As System.Windows.Forms.MenuItem
    Friend WithEvents lbError As System.Windows.Forms.Label
    Friend WithEvents tbError As System.Windows.Forms.TextBox
    Friend WithEvents btHWCfg As System.Windows.Forms.Button

	Dim obj_cbx As CheckBox                          ' zu benutzende Objekte
	Dim obj_bt As Button

#End Region

	'******************************************************************************************************
	'*																									  *
	'*				==================================													  *
	'*				Robot Form																			  *
	'*				==================================													  *
	'*																									  *
	'******************************************************************************************************
	' definitions for Modes
	Const MODE_NORMAL As Byte = 0					  '=0  normal mode
	''' <summary>
	''' Modes 1 to 3 each select an adjustment of the XY table. MODE_ADJXY covers both offset and
	''' scale, while 2 and 3 cover the output offset and the scale alone.
	''' </summary>
	Const MODE_ADJXY As Byte = 1					  '=1  adjust offset and scale of the Xy table	
	Const MODE_ADJXYOUTPUT As Byte = 2			  '=2  adjust offset at output of the Xy table
	Const MODE_ADJXYSCALE As Byte = 3				  '=3  adjust scale of the Xy table						  
	' Version of  Vellano
	Public Const VellanoVersion As Integer = 63
	Public Const VellanoSubVersion As String = ""
	' Date of Build
	Public Const BuildDay As Integer = 30
	Public Const BuildMonth As Integer = 9
	Public Const BuildYear As Integer = 2014
	' communication receive buffer
	'
	' Local Flags 
	'
	' File Variables
	Public FileName As String  ' Actual FileName
	'
	' Configuration choices
	'
	'
	' Definitions used by nextSelection and selectField routines
	Const NOSELECTION_XP As Integer = 0 'Flag that there are no selections left
	''' <summary>
	''' The X and Y markers share their values. NOSELECTION (0) and DUMMY (1) must keep different
	''' values or the two states cannot be told apart.
	''' </summary>
	Const NOSELECTION_YP As Integer = 0 'Flag that there are no selections left
	Const VALID_MIN As Integer = 0 ' minimum valid selection 
	''' <summary>
	''' VALID_MAX equals Short.MaxValue, so every valid selection fits one signed 16-bit word
	''' without going negative. This matches the rule below that transferred data is word-sized and
	''' positive.
	''' </summary>
	Const VALID_MAX As Integer = 32767 ' maximum valid selection
	Const DUMMY_XP As Integer = 1 'Flag that the position is not configured (a dummy position)  
	Const DUMMY_YP As Integer = 1 'Flag that the position is not configured (a dummy position)  
	'
	Dim yoffset_newarm As Double	'are there position corrections due to a change from old to new Hubgreifer?
	'
	' counters
	Dim dateyear As Integer
	Dim datemonth As Integer
	Dim dateday As Integer
	'
	'
	'
	' positions and scales
	Const MINWAHL As Integer = 10							' MIN possible Input
	''' <summary>
	''' Inputs run from 10 to 99, 90 possible compartment numbers.
	''' </summary>
	Const MAXWAHL As Integer = 99							' MAX possible Input (for 99 Boxes)
	Const RASTERY As Double = 12.0							'12mm Rastery for MelbevikX and Y
	Const OFFSETY As Double = 76.0
	Const DELTAY As Double = 0.6							' Erhoehung Tablarm Y vor Faecherspiegel 
	Const DELTAX As Double = 0.15							'0.15mm X range correction
	' Modification of DELTAX, DELTAY was done with ADJUST_XYOFFSETS , introduced in MODE_ADJXY on the diplay
    ' ADJHgXOffset = Adjustment Hubgreifer X Offset   the smaller (negative) the value the more to the right is the startposition of the Hg (standard value 30) 
    ' ADJHgYOffset = Adjustment Hubgreifer Y Offset   the bigger (negative) the value the more to the down is the startposition of the Hg (standard value 8)
	'
    Const MX_StepsPerMM As Single = 6.6666665F	' 400/60 Motor steps per Screw revolution divided by 6mm (pitch of the screw)
    Const MY_StepsPerMM As Single = 1.6666666F    ' 200/120 Motor steps per Screw revolution divided by 6mm (pitch of the screw)
    ' these vars dont need a description
    Const MX_StepsPerMM_S32 As Integer = CInt(MX_StepsPerMM * 10000)
    ''' <summary>
    ''' Steps per mm are also kept as whole numbers scaled by 10000. CInt rounds the Single product:
    ''' MX_StepsPerMM_S32 = 6.6666665 × 10000 ≈ 66666.66, stored as 66667, and this one = 1.6666666
    ''' × 10000 ≈ 16666.67, stored as 16667.
    ''' </summary>
    Const MY_StepsPerMM_S32 As Integer = CInt(MY_StepsPerMM * 10000)
    ''' <summary>
    ''' Steps for one 12 mm Y raster in the same ×10000 scale: 12 × 1.6666666 × 10000 ≈ 199999.99,
    ''' which CInt rounds to 200000. The factor 120000 is a literal, so changing RASTERY does not
    ''' change this value.
    ''' </summary>
    Const MY_StepsPerRASTER_S32 As Integer = CInt(MY_StepsPerMM * 120000)
	' correction offsets for positions of Hubgreifer (CORRX = length of lower Faecherhoehe, 
	Const CORRX As Double = 67  ' length of the lower Faecher Unterkante // used as a correction for the x displacement of the melbevik output
	Const CORRY As Double = 83  ' distance from Faecherhoehe to detection of FS gap
	Const NEWARM_OFFSETY As Double = 5
	' x positions of the Faecher per Automat and Fachtype
	Const ROB75_FT1_X1 As Integer = 60
	Const ROB75_FT1_X2 As Integer = 380
	Const ROB75_FT1_X3 As Integer = 1047
	Const ROB75_FT1_X4 As Integer = 1367
	Const ROB75_FT1_X5 As Integer = 2033
	Const ROB75_FT1_X6 As Integer = 2353
	''' <summary>
	''' Fach type 2 has only four positions on ROB75, 600 apart within a pair: 273/873 and
	''' 1540/2140.
	''' </summary>
	Const ROB75_FT2_X1 As Integer = 273
	Const ROB75_FT2_X2 As Integer = 873
	Const ROB75_FT2_X3 As Integer = 1540
	Const ROB75_FT2_X4 As Integer = 2140
	''' <summary>
	''' FT4 repeats the FT1 values exactly, and FT5 below repeats FT2. They are separate constants,
	''' so changing one fach type does not change the other.
	''' </summary>
	Const ROB75_FT4_X1 As Integer = 60
	Const ROB75_FT4_X2 As Integer = 380
	Const ROB75_FT4_X3 As Integer = 1047
	Const ROB75_FT4_X4 As Integer = 1367
	Const ROB75_FT4_X5 As Integer = 2033
	Const ROB75_FT4_X6 As Integer = 2353
	Const ROB75_FT5_X1 As Integer = 273
	Const ROB75_FT5_X2 As Integer = 873
	Const ROB75_FT5_X3 As Integer = 1540
	Const ROB75_FT5_X4 As Integer = 2140
	''' <summary>
	''' ROB99 fach type 1 uses the same pair spacing with eight positions: 363/683, 1350/1670,
	''' 2337/2657 and 3323/3643.
	''' </summary>
	Const ROB99_FT1_X1 As Integer = 363
	Const ROB99_FT1_X2 As Integer = 683
	Const ROB99_FT1_X3 As Integer = 1350
	Const ROB99_FT1_X4 As Integer = 1670
	Const ROB99_FT1_X5 As Integer = 2337
	Const ROB99_FT1_X6 As Integer = 2657
	Const ROB99_FT1_X7 As Integer = 3323
	Const ROB99_FT1_X8 As Integer = 3643
	Const ROB99_FT2_X1 As Integer = 437
	Const ROB99_FT2_X2 As Integer = 1037
	Const ROB99_FT2_X3 As Integer = 1703
	Const ROB99_FT2_X4 As Integer = 2303
	Const ROB99_FT2_X5 As Integer = 2970
	Const ROB99_FT2_X6 As Integer = 3570
	Const ROB99_FT3_X1 As Integer = 150
	Const ROB99_FT3_X2 As Integer = 577
	Const ROB99_FT3_X3 As Integer = 1243
	Const ROB99_FT3_X4 As Integer = 1670
	Const ROB99_FT3_X5 As Integer = 2337
	Const ROB99_FT3_X6 As Integer = 2763
	Const ROB99_FT3_X7 As Integer = 3430
	Const ROB99_FT3_X8 As Integer = 3857
	''' <summary>
	''' For ROB99, FT4 repeats FT1, FT5 repeats FT2 and FT6 repeats FT3, value for value. Edit both
	''' constants of a pair if they must stay equal.
	''' </summary>
	Const ROB99_FT4_X1 As Integer = 363
	Const ROB99_FT4_X2 As Integer = 683
	Const ROB99_FT4_X3 As Integer = 1350
	Const ROB99_FT4_X4 As Integer = 1670
	Const ROB99_FT4_X5 As Integer = 2337
	Const ROB99_FT4_X6 As Integer = 2657
	Const ROB99_FT4_X7 As Integer = 3323
	Const ROB99_FT4_X8 As Integer = 3643
	Const ROB99_FT5_X1 As Integer = 437
	Const ROB99_FT5_X2 As Integer = 1037
	Const ROB99_FT5_X3 As Integer = 1703
	Const ROB99_FT5_X4 As Integer = 2303
	Const ROB99_FT5_X5 As Integer = 2970
	Const ROB99_FT5_X6 As Integer = 3570
	Const ROB99_FT6_X1 As Integer = 150
	Const ROB99_FT6_X2 As Integer = 577
	Const ROB99_FT6_X3 As Integer = 1243
	Const ROB99_FT6_X4 As Integer = 1670
	Const ROB99_FT6_X5 As Integer = 2337
	Const ROB99_FT6_X6 As Integer = 2763
	Const ROB99_FT6_X7 As Integer = 3430
	Const ROB99_FT6_X8 As Integer = 3857
	' x position tables
	' Automat types
	Const ROB75 As Integer = 0
	Const ROB99 As Integer = 1
	Const COM75 As Integer = 2
	Const COM99 As Integer = 3
	Const ROBTEST As Integer = 253
	Const ROB75TEST As Integer = 254
	Const ROB99TEST As Integer = 255
	' Fach types (codes of the Automaten FachTypes and of Config's strFachTypes)
	Const FT_STANDARD As Integer = 1
	Const FT_EXTENDED_DOUBLE As Integer = 2
	Const FT_EXTENDED_HIGHDOUBLE As Integer = 3
	Const FT_EXTENDED_DELUXE As Integer = 4
	Const FT_EXTENDED_DOUBLE_OBEN_LINKS As Integer = 6
	Dim MaxAutomaten As Integer
	' offset for XY Table entering
	' scale and offsets are accessed with a structure
	Dim HgAutomat As Integer
	Dim HgConfig As Integer
	'
	Dim HgXOffset As Short								' XOFFSET for FT1 2 4 5
	''' <summary>
	''' The offsets and scales are Short, so they may be negative, as the ADJHg notes above
	''' describe. Converting a value outside -32768..32767 to Short raises OverflowException.
	''' </summary>
	Dim HgYOffset As Short
	Dim HgXOffsetAusgabe As Short								' XOFFSET for Y Offset bei Faecherablage
	Dim HgYOffsetAusgabe As Short
	Dim HgXScale As Short
	Dim HgYScale As Short								' Achtung wird durch  HgXScale gebildet
	' values for Adjust of Hubgreifer positions
	Dim ADJHgXOffset As Short								' XOFFSET for FT1 2 4 5
	''' <summary>
	''' The ADJHg values sit beside the Hg values above, one for one, so a set of adjustments can be
	''' held apart from the active offsets and scales.
	''' </summary>
	Dim ADJHgYOffset As Short
	Dim ADJHgXScale As Short
	Dim ADJHgYScale As Short								' Achtung wird durch  HgXScale gebildet
	Dim ADJHgXOffsetAusgabe As Short								' XOFFSET for Y Offset bei Faecherablage
	Dim ADJHgYOffsetAusgabe As Short
	'
	' Positions for run and xy table
	'
	' serial port handle
	Dim ComPort As Rs232
	'
	' List raw data structure (for load from disk, transmit, receive)

    'globale Daten  have to be positive (short or unsigned short but not integer (because we transfer by words)
    Public Const HWTMODE_None As Byte = &H0                       ' hwt mode variable
    ''' <summary>
    ''' The mode codes run from 0 to 3 and are stored as Byte, which keeps them within the
    ''' positive-only rule above.
    ''' </summary>
    Public Const HWTMODE_Direct As Byte = &H1                       ' hwt mode variable
    Public Const HWTMODE_Execute As Byte = &H2                       ' hwt mode variable
    Public Const HWTMODE_Autonom As Byte = &H3                       ' hwt mode variable
	'
	' List expert mode structure

	' translations
	Dim strVellanoAlreadyRunning As String
	Dim strSelectionExists As String
	Dim strSelectionNotExists As String
	Dim strDisconnect As String
	Dim strSelectComPort As String
	Dim strListNotSynchron As String
	Dim strListSynchron As String
	Dim strNoList As String
	Dim strErrorReceiveList As String
	Dim strErrorReceiveConfig As String
	Dim strErrorXOffset As String
	Dim strErrorYOffset As String
	Dim strErrorXOffsetAusgabe As String
	Dim strErrorYOffsetAusgabe As String
	Dim strErrorXScale As String
	Dim strErrorYScale As String
	Dim strErrorConfigInvalid As String
	Dim strErrorTransmitList As String
	Dim strErrorTransmitConfig As String
	Dim strErrorText As String
	Dim strPositionNotEqual As String
	Dim strConfigNotEqual As String
	Dim strQueryReceiveList As String
	Dim strQueryTransmitList As String
	Dim strSWUpdate As String
	Dim strErrorSWUpdate As String
	Dim strErrorLearn As String
	Dim strReceiveList As String
	Dim strSendList As String
	Dim strVerifyList As String
    Dim strErrorList As String
	Dim strErrorOpenPort As String
	Dim strErrorNoPort As String
	Dim strErrorROBSetup As String  'released
    Dim strErrorNotHexNumber As String
    Dim strErrorFileFormat As String
    Dim strErrorReadFile As String
    Dim strErrorWriteFile As String
 	Dim strErrorFormatFlagEWFile As String
 	Dim strErrorFormatEWFile As String
	Dim strErrorFormatFlagHWTFile As String
 	Dim strErrorFormatHWTFile As String
   	Dim strErrorWritePosCRC As String
	Dim strErrorReadPosCRC As String
	Dim strErrorWriteCfgCRC As String
	Dim strErrorReadCfgCRC As String
    Dim strErrorWriteHWCfgCRC As String
    Dim strErrorReadHWCfgCRC As String
    Dim strErrorNoPositionCRC As String
	Dim strErrorPositionCRCWrong As String
	Dim strErrorNoConfigCRC As String
	Dim strErrorConfigCRCWrong As String
	Dim strCalculatedCRC As String
	Dim strMelbevikCalculatedCRC As String
	Dim strMelbevikSavedCRC As String
	Dim strVersionVellano As String
	Dim strNoHWVersion As String
	Dim strVersionMelbevik As String
	Dim strNoVersionMelbevik As String
    Dim strPLDVersionInvalid As String
	Dim strPoll As String
	Dim strOverCurrent As String
	Dim strErrorTransmitHWCfg As String
	Dim strErrorHWCfgCRCWrong As String
	Dim strErrorNoHWCfgCRC As String
	Dim strHWCfgWrittenResetNeeded As String
	Dim strHWCfgNotWritten As String
	Dim strErrorWriteHWCfg As String
	Dim strErrorHWCfgTest As String
	Dim strCfgAutomatIsWrong As String
	Dim strCfgInvalid As String
	Dim strHgConfigWrong_IsNewArm As String
	Dim strHgConfigWrong_IsOldArm As String
	Dim strHgConfigArmSet As String
    Dim strHWCfgTestOk As String
    Dim strQuerySoftwareUpdate As String
    Dim strGotoFach As String
    Dim strGotoFachProduct As String
    Dim strAdjustXYOffsets As String
    Dim strAdjustXYScale As String
    Dim strGotoVorausgabe As String
    Dim strAdjustXYOffsets_Ausgabe As String
    Dim strErrorDoorOpen As String

	' new vellano feaures

	Private components As System.ComponentModel.IContainer


End Class
