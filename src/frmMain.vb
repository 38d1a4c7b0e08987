Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each line pairs a control array with its count; -1 means no slot is used yet. VB array
    ''' bounds are inclusive, so (1000) gives 1001 slots, indices 0 through 1000, and the count
    ''' holds the highest used index, not the number of controls.
    ''' </summary>
    Dim grpBox(1000) As GroupBox : Dim iGroupBox As Integer = -1              'in the form for dynamically created groupbox object array for clean up purpose
    Dim btnButton(1000) As Button : Dim iButton As Integer = -1               'in the form for dynamically created button object array for clean up purpose
    Dim chkBox(1000) As CheckBox : Dim iCheckBox As Integer = -1              'in the form for dynamically created checkbox object array for clean up purpose
    Dim cboBox(1000) As ComboBox : Dim iComboBox As Integer = -1              'in the form for dynamically created combobox object array for clean up purpose
    Dim lstBox(1000) As ListBox : Dim iListBox As Integer = -1                'in the form for dynamically created listbox object array for clean up purpose
    Dim lblLabel(1000) As Label : Dim iLabel As Integer = -1                  'in the form for dynamically created label object array for clean up purpose
    Dim rdoRadio(1000) As RadioButton : Dim iRadioButton As Integer = -1      'in the form for dynamically created radio button object array for clean up purpose
    Dim txtDouble(1000) As TextBoxDouble : Dim iTextBoxDouble As Integer = -1       'in the form for dynamically created TextBoxDouble object array for clean up purpose
    Dim txtInteger(1000) As TextBoxInteger : Dim iTextBoxInteger As Integer = -1    'in the form for dynamically created TextBoxInteger object array for clean up purpose
    Dim txtString(1000) As TextBoxString : Dim iTextBoxString As Integer = -1       'in the form for dynamically created TextBoxString object array for clean up purpose
    ''' <summary>
    ''' This is the last array/count pair; any new control type needs its own pair here so its
    ''' instances can be tracked the same way.
    ''' </summary>
    Dim pnlPanel(1000) As PanelNew : Dim iPanelNew As Integer = -1      'in the form for dynamically created PanelNew object array for clean up purpose

    Dim XLoc As Integer
    Dim YLoc As Integer

    Dim Panel3Width As Integer
    Dim Panel3Height As Integer

    Dim CurrentObject As Object
    Dim blnDynamicMove As Boolean
    Dim blnFieldError As Boolean = False

    Private mvarIsDown As Boolean = False
    Private mvarIsCounting As Boolean = False
    Private intTick As Integer = 0
    Private intWhichButton As Short
    Private blnEnable As Boolean
    Private blnRightClick As Boolean
    Private strDialogLoc As String
    Private blnDefaultSetting As Boolean

    ''' <summary>
    ''' Windows Forms requires a single-threaded apartment on the UI thread. Without it, the
    ''' clipboard, drag-and-drop and common dialogs can fail.
    ''' </summary>
    <STAThread()> _
    Public Shared Sub Main()
        ' Run shows the form and pumps messages on this thread; it returns only when this form
        ' closes, which ends the program.
        Application.Run(New frmMain())
    End Sub

#Region " Windows Form Designer generated code "
    Public Sub New()
        ' InitializeComponent must run before any designer field below is used. Until then every
        ' WithEvents control here is Nothing.
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Disposing is True only when Dispose() is called from code. On the finalizer path it is
        ' False, and other managed objects must not be touched then.
        If disposing Then
            ' The components container can be Nothing, so it is tested before Dispose to avoid a
            ' NullReferenceException.
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        ' The base call runs on both paths and must stay last, because it releases this form's
        ' window handle and its child controls.
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these fields. Assigning a new object to one of them
    ''' moves the handlers to that object and detaches them from the old one.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnL As System.Windows.Forms.Button
    Friend WithEvents btnD As System.Windows.Forms.Button
    Friend WithEvents btnR As System.Windows.Forms.Button
    Friend WithEvents btnU As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnLock As System.Windows.Forms.Button
    Friend WithEvents btnLockAll As System.Windows.Forms.Button
    Friend WithEvents btnUnlockAll As System.Windows.Forms.Button
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents ContextPanel3 As System.Windows.Forms.ContextMenu
    Friend WithEvents ToolTipNewControl As System.Windows.Forms.ToolTip
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents tbControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents mnuSelvavoOutput As System.Windows.Forms.MenuItem
    Friend WithEvents btnAddNew As System.Windows.Forms.Button
    Friend WithEvents txtCtrlPropHeight As System.Windows.Forms.TextBox
    Friend WithEvents txtCtrlPropWidth As System.Windows.Forms.TextBox
    Friend WithEvents txtCtrlPropText As System.Windows.Forms.TextBox
    Friend WithEvents cboCtrlPropName As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnEditHeightBigger As System.Windows.Forms.Button
    Friend WithEvents btnEditHeightSmall As System.Windows.Forms.Button
    Friend WithEvents btnEditWidthBigger As System.Windows.Forms.Button
    Friend WithEvents btnEditWidthSmall As System.Windows.Forms.Button
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents txtEditHeight As System.Windows.Forms.TextBox
    Friend WithEvents txtEditWidth As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtEditText As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents btnInVisible As System.Windows.Forms.Button
    Friend WithEvents mnuControlLocationCheck As System.Windows.Forms.MenuItem
    Friend WithEvents btnAllVisible As System.Windows.Forms.Button
    Friend WithEvents btnUnlockOne As System.Windows.Forms.Button
    Friend WithEvents lblCtrlName As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents mnuOptionsDynamicMove As System.Windows.Forms.MenuItem
    Friend WithEvents mnuToolTipToggle As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDefault As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDeSelect As System.Windows.Forms.MenuItem
    Friend WithEvents mnuUnlockSglControl As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDeleteControl As System.Windows.Forms.MenuItem
    Friend WithEvents mnuLockControl As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDynamicMove As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileNew As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileExit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOptions As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSettings As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRegister As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAboutAbout As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRegisterProduct As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelpHelp As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveSELVAVO As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveLayout As System.Windows.Forms.MenuItem
    Friend WithEvents btnSaveLayout As System.Windows.Forms.Button
    Friend WithEvents mnuOpen As System.Windows.Forms.MenuItem
    Friend WithEvents btnOpen As System.Windows.Forms.Button
    Friend WithEvents mnuControlLocation As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCurLoc As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCursorLocation As System.Windows.Forms.MenuItem
#End Region
End Class
