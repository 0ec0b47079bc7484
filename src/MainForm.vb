' Declares the controls, menus and dialogs of the main window as Friend WithEvents fields, so
' handlers written with Handles clauses can bind to them, plus Win32 functions and constants for
' finding a top-level window and closing or ending its process. The Win32 set fits one order of
' calls: FindWindow yields a window handle, GetWindowThreadProcessId turns it into a process id,
' and OpenProcess turns that into a process handle with the requested rights. TerminateProcess
' ends the process and CloseHandle then releases the handle. PostMessage with WM_CLOSE is the
' gentler path and needs only the window handle. Option Strict Off allows late binding and
' implicit narrowing conversions anywhere in the file.
Option Strict Off
Option Explicit On
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop
Imports System.Xml 'XmlTextReader
Imports ADODB
Imports ADOX


Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Because each field is WithEvents, assigning a different control to it moves every
    ''' Handles-bound handler onto the new control and off the old one; a control reached another
    ''' way, such as through a Controls collection, reaches those handlers only while it is the
    ''' instance this field holds.
    ''' </summary>
    Friend WithEvents CopyScreenshotsButton As System.Windows.Forms.Button
    Friend WithEvents Label41 As System.Windows.Forms.Label
    ''' <summary>
    ''' LinkLabel raises LinkClicked but opens nothing by itself, so any navigation happens only in
    ''' a handler for that event.
    ''' </summary>
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents ExpertButton As System.Windows.Forms.Button
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents ScoreTypeBox As System.Windows.Forms.TextBox
    Friend WithEvents ScoreAdrBox As System.Windows.Forms.TextBox
    Friend WithEvents ScoreAdressLabel As System.Windows.Forms.Label
    Friend WithEvents ScoreTypeLabel As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    ''' <summary>
    ''' Checked is a plain Boolean unless ThreeState is set, in which case CheckState can also be
    ''' Indeterminate while Checked still reads True.
    ''' </summary>
    Friend WithEvents G7000_RESUME As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' AxHost wrapper around the shell web browser ActiveX control; the form cannot create it
    ''' unless that COM control is registered on the machine, and its events arrive through the
    ''' wrapper's own event argument classes.
    ''' </summary>
    Friend WithEvents AxWebBrowser1 As AxSHDocVw.AxWebBrowser
    Friend WithEvents ManualLabel As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents ExpandAllButton As System.Windows.Forms.Button
    Friend WithEvents CollapseAllButton As System.Windows.Forms.Button
    Friend WithEvents CopyCollButton As System.Windows.Forms.Button
    Friend WithEvents CopyDesButton As System.Windows.Forms.Button
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents RunDirectButton As System.Windows.Forms.Button
    Friend WithEvents CRC_Label As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents total_games_label As System.Windows.Forms.Label
    Friend WithEvents ChangeDBButton As System.Windows.Forms.Button
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Legacy MenuItem: Click is raised on the item itself, and an item that holds child items acts
    ''' as a submenu instead.
    ''' </summary>
    Friend WithEvents MenuItem20 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' FileName is meaningful only after ShowDialog returns DialogResult.OK; on Cancel it keeps
    ''' whatever value it held before.
    ''' </summary>
    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents MenuItem19 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' IContainer for non-visual components such as dialogs and context menus; disposing the
    ''' container disposes every component added to it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    Friend WithEvents hidden_new_game As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog3 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents MenuItem18 As System.Windows.Forms.MenuItem
    Friend WithEvents hidden_lang As System.Windows.Forms.Label
    ''' <summary>
    ''' SelectedIndex is -1 while nothing is chosen, and with the DropDown style Text can hold a
    ''' typed value that is not among Items.
    ''' </summary>
    Friend WithEvents LangCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents MenuItem17 As System.Windows.Forms.MenuItem
    Friend WithEvents XLS_Button As System.Windows.Forms.Button
    Friend WithEvents MenuItem16 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A ContextMenu appears only when assigned to a control's ContextMenu property or shown with
    ''' Show; its Popup event fires just before display, so item states can be set there.
    ''' </summary>
    Friend WithEvents TreeContext As System.Windows.Forms.ContextMenu
    Friend WithEvents TVB_LOGO As System.Windows.Forms.PictureBox
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents fav_radio As System.Windows.Forms.RadioButton
    Friend WithEvents all_games_radio As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents EditFavButton As System.Windows.Forms.Button
    Friend WithEvents SizeLabel As System.Windows.Forms.Label
    Friend WithEvents VoiceLabel As System.Windows.Forms.Label
    Friend WithEvents MusicLabel As System.Windows.Forms.Label
    Friend WithEvents SpeedLabel As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    ''' <summary>
    ''' TrackBar Value always lies between Minimum and Maximum; assigning a value outside that range
    ''' throws ArgumentOutOfRangeException, so stored numbers must be clamped before assignment.
    ''' </summary>
    Friend WithEvents G7000_SPEED As System.Windows.Forms.TrackBar
    Friend WithEvents G7000_LIMIT As System.Windows.Forms.CheckBox
    Friend WithEvents SortCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents MenuItem15 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem14 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents G7000_DEBUG As System.Windows.Forms.CheckBox
    Friend WithEvents G7000_ScanLines As System.Windows.Forms.CheckBox
    Friend WithEvents G7000_FullScreen As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents ShotFileType As System.Windows.Forms.ComboBox
    Friend WithEvents CRCBox As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Screenshot_Path As System.Windows.Forms.TextBox
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents ExtraContext2 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents E2Label As System.Windows.Forms.Label
    Friend WithEvents E1Label As System.Windows.Forms.Label
    Friend WithEvents ExtraContext1 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents Screencontext2 As System.Windows.Forms.ContextMenu
    Friend WithEvents scan_result_label As System.Windows.Forms.Label
    Friend WithEvents Screencontext1 As System.Windows.Forms.ContextMenu
    Friend WithEvents S2Label As System.Windows.Forms.Label
    Friend WithEvents S1Label As System.Windows.Forms.Label
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents CartContext As System.Windows.Forms.ContextMenu
    Friend WithEvents BoxContext As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents IndexContent As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents BackCoverButton As System.Windows.Forms.Button
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents LogoBox As System.Windows.Forms.PictureBox
    Friend WithEvents file_count_label As System.Windows.Forms.Label
    ''' <summary>
    ''' Radio buttons with AutoCheck that share one parent container uncheck each other, so these
    ''' four form a single exclusive choice only while they sit in the same container.
    ''' </summary>
    Friend WithEvents G7000_BIOSC52 As System.Windows.Forms.RadioButton
    Friend WithEvents G7000_BIOSJOPAC As System.Windows.Forms.RadioButton
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Kill_O2 As System.Windows.Forms.Button
    Friend WithEvents DebugBox As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents G7000_BIOS7400 As System.Windows.Forms.RadioButton
    Friend WithEvents G7000_BIOS7000 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents G7000_WSize As System.Windows.Forms.TrackBar
    Friend WithEvents G7000_VVolume As System.Windows.Forms.TrackBar
    Friend WithEvents G7000_Volume As System.Windows.Forms.TrackBar
    ''' <summary>
    ''' The P1 and P2 sets each stay exclusive only within their own container; if all six shared a
    ''' parent, checking a P2 button would clear the checked P1 button.
    ''' </summary>
    Friend WithEvents P1_Right As System.Windows.Forms.RadioButton
    Friend WithEvents P1_Left As System.Windows.Forms.RadioButton
    Friend WithEvents P1_Joy As System.Windows.Forms.RadioButton
    Friend WithEvents P2_Right As System.Windows.Forms.RadioButton
    Friend WithEvents P2_Left As System.Windows.Forms.RadioButton
    Friend WithEvents P2_Joy As System.Windows.Forms.RadioButton
    Friend WithEvents isinbox As System.Windows.Forms.ComboBox
    Friend WithEvents isinlabel As System.Windows.Forms.Label
    Friend WithEvents SaveColl As System.Windows.Forms.Button
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents SaveDes As System.Windows.Forms.Button
    Friend WithEvents collbox As System.Windows.Forms.TextBox
    Friend WithEvents DescriptionBox As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    ''' <summary>
    ''' Same rule as the other file dialogs: read FileName or FileNames only after an OK result;
    ''' with Multiselect off, FileNames holds just one entry.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents binarylabel As System.Windows.Forms.Label
    Friend WithEvents barcodelabel As System.Windows.Forms.Label
    Friend WithEvents barcodebox As System.Windows.Forms.TextBox
    Friend WithEvents instrlabel As System.Windows.Forms.Label
    Friend WithEvents instrbox As System.Windows.Forms.TextBox
    Friend WithEvents LastEbayBox As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents LastEbayLabel As System.Windows.Forms.Label
    Friend WithEvents UKBox As System.Windows.Forms.TextBox
    Friend WithEvents UKLabel As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents LaunchGameButton As System.Windows.Forms.Button
    Friend WithEvents ManuCombo As System.Windows.Forms.ComboBox
    Friend WithEvents ManuLabel As System.Windows.Forms.Label
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ReleaseCombo As System.Windows.Forms.ComboBox
    Friend WithEvents ReleaseLabel As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents RarityCombo As System.Windows.Forms.ComboBox
    Friend WithEvents RarityLabel As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents BoxTypeCombo As System.Windows.Forms.ComboBox
    Friend WithEvents BoxTypeLabel As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents E_Pages As System.Windows.Forms.Label
    Friend WithEvents E_Current_Page As System.Windows.Forms.Label
    Friend WithEvents dis_hier_radio As System.Windows.Forms.RadioButton
    Friend WithEvents E_Forward As System.Windows.Forms.Button
    Friend WithEvents E_Prev As System.Windows.Forms.Button
    Friend WithEvents I_ExtraPic2 As System.Windows.Forms.PictureBox
    Friend WithEvents I_ExtraPic1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents S_Current_Page As System.Windows.Forms.Label
    Friend WithEvents S_Forward As System.Windows.Forms.Button
    Friend WithEvents S_Prev As System.Windows.Forms.Button
    Friend WithEvents S_Pages As System.Windows.Forms.Label
    ''' <summary>
    ''' Assigning a new Image does not dispose the previous one, and an image loaded with
    ''' Image.FromFile keeps its file locked until that Image is disposed.
    ''' </summary>
    Friend WithEvents IndexImage As System.Windows.Forms.PictureBox
    Friend WithEvents I_Screenshot2 As System.Windows.Forms.PictureBox
    Friend WithEvents I_Screenshot1 As System.Windows.Forms.PictureBox
    Friend WithEvents dis_flat_radio As System.Windows.Forms.RadioButton
    Friend WithEvents HScoreLabel As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents HScoreBox As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents O2EM_Path As System.Windows.Forms.TextBox
    Friend WithEvents Media_Path As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents SortCombo2 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' SelectedPath is meaningful only after ShowDialog returns OK; it ends without a trailing
    ''' separator except when a drive root is chosen.
    ''' </summary>
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents SaveSettingsButton As System.Windows.Forms.Button
    Friend WithEvents CartImage As System.Windows.Forms.PictureBox
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents BoxImage1 As System.Windows.Forms.PictureBox
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents LaunchManualButton As System.Windows.Forms.Button
    Friend WithEvents L_variations_found As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents L_games_found As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' Selecting a node raises BeforeSelect, which can cancel the change, then AfterSelect;
    ''' SelectedNode stays Nothing until some node has been selected.
    ''' </summary>
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents ImportButton As System.Windows.Forms.Button
    Friend WithEvents ManualImport_Check As System.Windows.Forms.CheckBox
    Friend WithEvents RecordsImport_Check As System.Windows.Forms.CheckBox
    Friend WithEvents ExportButton As System.Windows.Forms.Button
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Like the other radio pairs, these two exclude each other only while they share a parent
    ''' container.
    ''' </summary>
    Friend WithEvents Radio1024 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio800 As System.Windows.Forms.RadioButton
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents P1Define_Button As System.Windows.Forms.Button
    Friend WithEvents P2_User As System.Windows.Forms.RadioButton
    Friend WithEvents P1_User As System.Windows.Forms.RadioButton
    Friend WithEvents P2Define_Button As System.Windows.Forms.Button
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents o2emversion_box As System.Windows.Forms.TextBox
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Second browser control, under the same COM registration rule as AxWebBrowser1; each instance
    ''' navigates and raises events on its own.
    ''' </summary>
    Friend WithEvents AxWebBrowser2 As AxSHDocVw.AxWebBrowser
    Friend WithEvents WebSearchButton As System.Windows.Forms.Button
    Friend WithEvents WebLaunchExtern As System.Windows.Forms.Button
#End Region

#Region " Win32 Declarations "

    ''' <summary>
    ''' Declare defaults to ANSI marshalling, which matches the FindWindowA entry point; passing
    ''' Nothing for either argument matches any class or title, and the result is 0 when no
    ''' top-level window matches.
    ''' </summary>
    Private Declare Function FindWindow Lib "user32" Alias "FindWindowA" (ByVal lpClassName As String, ByVal lpWindowName As String) As Integer

    ''' <summary>
    ''' Returns the thread id that created the window and writes the owning process id into
    ''' lpdwProcessId by reference, so the caller needs a variable to receive it.
    ''' </summary>
    Private Declare Function GetWindowThreadProcessId Lib "user32" (ByVal hwnd As Integer, ByRef lpdwProcessId As Integer) As Integer

    ''' <summary>
    ''' dwDesiredAccess combines rights such as the constants below with Or; the result is 0 on
    ''' failure, and a nonzero handle must later be released with CloseHandle.
    ''' </summary>
    Private Declare Function OpenProcess Lib "kernel32" (ByVal dwDesiredAccess As Integer, ByVal bInheritHandle As Integer, ByVal dwProcessId As Integer) As Integer

    ''' <summary>
    ''' Releases a handle from OpenProcess and returns nonzero on success; skipping it leaves the
    ''' handle open for the life of this process.
    ''' </summary>
    Private Declare Function CloseHandle Lib "kernel32" (ByVal hObject As Integer) As Integer

    ''' <summary>
    ''' Ends the target at once with uExitCode as its exit code and gives it no chance to clean up;
    ''' the handle must carry PROCESS_TERMINATE, and a zero result means failure.
    ''' </summary>
    Private Declare Function TerminateProcess Lib "kernel32" (ByVal hProcess As Integer, ByVal uExitCode As Integer) As Integer

    ''' <summary>
    ''' Queues the message on the window's thread and returns without waiting, so a nonzero result
    ''' means only that the message was posted, not that the window has closed.
    ''' </summary>
    Private Declare Function PostMessage Lib "user32" Alias "PostMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

    ''' <summary>
    ''' The SYNCHRONIZE right lets a process handle be waited on, for example to learn when the
    ''' process has exited.
    ''' </summary>
    Private Const SYNCHRONIZE As Integer = &H100000
    ''' <summary>
    ''' The access right that TerminateProcess requires on the handle.
    ''' </summary>
    Private Const PROCESS_TERMINATE As Integer = &H1
    ''' <summary>
    ''' 16 is 0x0010, the Win32 message id for WM_CLOSE.
    ''' </summary>
    Private Const WM_CLOSE As Integer = 16

#End Region

End Class
