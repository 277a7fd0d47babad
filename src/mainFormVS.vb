' Designer-generated half of a Windows Forms main window that declares the controls for four
' editing areas: device parameters, a list of phone calls with move up/down buttons, a divisions
' grid and a zones grid. It also holds the form's working state: single-record buffers and
' whole-table arrays for each area, numeric codes for the active table and for zone types, and
' database file names and format versions. It further holds paired firmware version/revision
' constants for two module kinds, and child setting forms created along with the window. The
' constructor only builds the controls, and Dispose releases the designer's component container
' before the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class mainFormVS
    Inherits System.Windows.Forms.Form

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets methods elsewhere attach to these controls through Handles clauses, and
    ''' assigning a new object to one of these fields moves those handlers to it.
    ''' </summary>
    Friend WithEvents SplitVtlDevice As System.Windows.Forms.SplitContainer
    Friend WithEvents btnCancelDev As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents commentTypeRing As System.Windows.Forms.Label
    Friend WithEvents comntValueGroupRing As System.Windows.Forms.Label
    Friend WithEvents panelChangeTelCall As System.Windows.Forms.Panel
    Friend WithEvents btnOkTelDev As System.Windows.Forms.Button
    Friend WithEvents btnCancelTelDev As System.Windows.Forms.Button
    Friend WithEvents btnChgTelDev As System.Windows.Forms.Button
    Friend WithEvents btnExtraDev As System.Windows.Forms.Button
    Friend WithEvents btnDelTelDev As System.Windows.Forms.Button
    ''' <summary>
    ''' Groups the controls for reordering a call record: start, up, down, confirm and cancel.
    ''' </summary>
    Friend WithEvents panelMoveTelCall As System.Windows.Forms.Panel
    Friend WithEvents moveRecTelCall As System.Windows.Forms.Button
    Friend WithEvents cancelMoveRecTelCall As System.Windows.Forms.Button
    Friend WithEvents okMoveRecTelCall As System.Windows.Forms.Button
    Friend WithEvents downRecTel As System.Windows.Forms.Button
    Friend WithEvents upRecTel As System.Windows.Forms.Button
    Friend WithEvents lbMainParamDev As System.Windows.Forms.Label
    Friend WithEvents SplitVtlDivisionZones As System.Windows.Forms.SplitContainer
    Friend WithEvents btnDelDivsn As System.Windows.Forms.Button
    ''' <summary>
    ''' Grid with five columns: code, number, a combo-box type, name and key.
    ''' </summary>
    Friend WithEvents tableDivisions As System.Windows.Forms.DataGridView
    Friend WithEvents codeDivis As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents numberDivision As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TypeDivision As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents NameDivision As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents keyDivision As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lbDivisions As System.Windows.Forms.Label
    Friend WithEvents btnOkDivsn As System.Windows.Forms.Button
    Friend WithEvents btnKeysZone As System.Windows.Forms.Button
    Friend WithEvents btnCancelZone As System.Windows.Forms.Button
    Friend WithEvents btnNewChgZone As System.Windows.Forms.Button
    Friend WithEvents lbZones As System.Windows.Forms.Label
    Friend WithEvents tableZones As System.Windows.Forms.DataGridView
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnDelAllTelDev As System.Windows.Forms.Button

    ''' <summary>
    ''' VB array bounds are upper indexes, so (3) gives four slots, indexes 0 to 3.
    ''' </summary>
    Private recTablDevices_(3) As String
    Private recTablTelCalls As mainFormVS.typeTelCalls
    Private recTablDivis(3) As String
    Private Const numParForSaveAlrZone As Integer = 4
    Private recTabZones(3) As String
    Private previousValueTypeZone As String
    ''' <summary>
    ''' Ten call records; the divisions array is 4 by 3 and the zones array is 8 by 5, so 40 cells.
    ''' </summary>
    Private allTablTelCalls(9) As mainFormVS.typeTelCalls
    Private allTablDivis(3, 2) As String
    Private allTabZones(7, 4) As String
    ''' <summary>
    ''' Starts at 0, the same value as tablDevice, so the device table is the active one at first.
    ''' </summary>
    Private nTDevSelect As Integer = 0
    ''' <summary>
    ''' Codes 0 to 3 name the four tables, and 4 marks the call-record move mode as a fifth state.
    ''' </summary>
    Private Const tablDevice As Integer = 0
    Private Const tablTelCalls As Integer = 1
    Private Const tablDivision As Integer = 2
    Private Const tablZones As Integer = 3
    Private Const moveRecTelCall_ As Integer = 4
    Protected childKeys As Keys
    Private isDouble As Boolean = False
    ''' <summary>
    ''' One flag per table, all starting True.
    ''' </summary>
    Private isExitEditRowD As Boolean = True
    Private isExitEditRowT As Boolean = True
    Private isExitEditRowS As Boolean = True
    Private isExitEditRowZ As Boolean = True
    Private dbVerReading As String = ""
    Private isResize As Boolean = False
    ''' <summary>
    ''' The working database and its temporary copy share a base name and differ only by extension.
    ''' </summary>
    Private Const fileNameDB As String = "ZalrariaDom.vdb"
    Private Const fileNameCopyDB As String = "ZalrariaDom.tmp"
    Private Const dirNameDB As String = "DB_DOM"
    Private Const dbVerOld As String = "1.1"
    Private Const dbVer As String = "2.0"
    Private Const maxLenStr As Integer = 255
    Private Const maxLenSMS As Integer = 15
    Private userInput As System.IO.MemoryStream = New System.IO.MemoryStream()
    ''' <summary>
    ''' The temperature bounds span 180 degrees, from -55 up to 125.
    ''' </summary>
    Private Const minTemp As Integer = -55
    Private Const maxTemp As Integer = 125
    ''' <summary>
    ''' First set of version/revision pairs; the second set below has higher software revisions: 2.6
    ''' against 2.2 and 2.8 against 2.2.
    ''' </summary>
    Private Const gsmSoftVER As Integer = 2
    Private Const gsmSoftREV As Integer = 2
    Private Const gsmHardVER As Integer = 1
    Private Const gsmHardREV As Integer = 2
    Private Const pkSoftVER As Integer = 2
    Private Const pkSoftREV As Integer = 2
    Private Const pkHardVER As Integer = 1
    Private Const pkHardREV As Integer = 1
    Private Const gsmSoftVER2 As Integer = 2
    Private Const gsmSoftREV2 As Integer = 6
    Private Const gsmHardVER2 As Integer = 1
    Private Const gsmHardREV2 As Integer = 1
    Private Const pkSoftVER2 As Integer = 2
    Private Const pkSoftREV2 As Integer = 8
    Private Const pkHardVER2 As Integer = 1
    Private Const pkHardREV2 As Integer = 2
    ''' <summary>
    ''' 999 lies outside the zone type codes 0 to 4 declared below, so it cannot match any of them.
    ''' </summary>
    Private Const typeZoneNotDefine As Integer = 999
    Private Const maxLengthTelefWDiv As Integer = 15
    Private pathToDBS As String
    Private pathToCopyDBS As String
    Private pathToHelpS As String
    ''' <summary>
    ''' These child forms are created along with the main form, before the constructor body runs.
    ''' </summary>
    Private childSetting As setting = New setting()
    Public Event DataError As System.Windows.Forms.DataGridViewDataErrorEventHandler
    Private childExtraOnDevice As ExtParamOnDevice = New ExtParamOnDevice()
    Private childCtrlTempDevice As CtrlTemp = New CtrlTemp()
    Private lastSelectRowZone As Integer = 0
    Private lastSelectTypeZone As Integer = 0
    ''' <summary>
    ''' Zone type codes, 0 to 4.
    ''' </summary>
    Private Const alarmZone As Integer = 0
    Private Const alarmPAZone As Integer = 1
    Private Const fireZone As Integer = 2
    Private Const techZone As Integer = 3
    Private Const notUseZone As Integer = 4
    Private isPressNew As Boolean
    Protected dataIO_DB As workWithDB
    Private prl As String = "YOUR_DB_PASSWORD"
    Private numEditRowDivins As Integer = 0
    Private TextBox2 As String
    Public pathDBJou As String
    Private limSizeDB As Integer = 1000000
    ''' <summary>
    ''' Takes its start value from a constant declared further down, which works because constants
    ''' are resolved at compile time.
    ''' </summary>
    Private seekingLabel As String = seekingLabel2
    Private Const seekingLabel1 As String = "VS-PK-GSM"
    Private Const seekingLabel2 As String = "ZALRARIA-GSM"
    Public numPhoneOfPult As Integer = 0
    ''' <summary>
    ''' Modes 0, 1 and 2 control how a phone number may be used for the monitoring panel.
    ''' </summary>
    Private Const PultPovtorConst As Integer = 2
    Public typeMessage As Object
    Private Const freeTel As Integer = 0
    Private Const onlyOneTelForPult As Integer = 1
    Private Const notTelForPult As Integer = 2
    Private numOrderTypeDevice As Integer

    ''' <summary>
    ''' VB runs the field initializers above after the base Form constructor and before this body,
    ''' so InitializeComponent already sees them set.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components can be Nothing, so it is checked first. disposing is False when called from a
        ' finalizer, and then managed objects are not touched.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is always disposed, whichever branch ran.
        MyBase.Dispose(disposing)
    End Sub
End Class
