' A Windows Forms window built from panels, picture-box buttons, text boxes, list views, context
' menus and a player control, each held in a WithEvents field. Two user32 functions read and write
' window attributes. Private fields hold state for moving, searching and update checks, and public
' counters and flags are open to other code. The constructor must run InitializeComponent before
' any control field is used, because each field is Nothing until it is assigned. Dispose releases
' the component container, then the base form.
Imports System.IO

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods with a Handles clause on these controls receive their events, and
    ''' rehooks them whenever the field is reassigned.
    ''' </summary>
    Friend WithEvents Panel_Top As System.Windows.Forms.Panel
    Friend WithEvents Panel_Bottom As System.Windows.Forms.Panel
    Friend WithEvents Panel_Main As System.Windows.Forms.Panel
    Friend WithEvents btnMin As System.Windows.Forms.PictureBox
    Friend WithEvents btnClose As System.Windows.Forms.PictureBox
    Friend WithEvents txtURL As System.Windows.Forms.TextBox
    Friend WithEvents Panel_URL As System.Windows.Forms.Panel
    Friend WithEvents ImageList_Download As System.Windows.Forms.ImageList
    Friend WithEvents CMS_Download As System.Windows.Forms.ContextMenuStrip
    ''' <summary>
    ''' Three list views use MyListView rather than the stock ListView type.
    ''' </summary>
    Friend WithEvents ListView_Download As YouTube_To_MP3.MyListView
    Friend WithEvents Panel_Download As System.Windows.Forms.Panel
    Friend WithEvents tabDownload As System.Windows.Forms.PictureBox
    Friend WithEvents tabSearch As System.Windows.Forms.PictureBox
    Friend WithEvents tabMyMusic As System.Windows.Forms.PictureBox
    Friend WithEvents btnAdd As System.Windows.Forms.PictureBox
    Friend WithEvents btnRemove As System.Windows.Forms.PictureBox
    Friend WithEvents Panel_DownloadOperate As System.Windows.Forms.Panel
    Friend WithEvents Panel_Search As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnSearch As System.Windows.Forms.PictureBox
    Friend WithEvents txtSearchKey As System.Windows.Forms.TextBox
    Friend WithEvents Panel_Info As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents lblExampleUrl As System.Windows.Forms.Label
    Friend WithEvents btnInfoClose As System.Windows.Forms.PictureBox
    Friend WithEvents ListView_MyMusic As MyListView
    Friend WithEvents ListView_Search As MyListView
    Friend WithEvents picSearchLoading As System.Windows.Forms.PictureBox
    Friend WithEvents CMS_Search As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AddToDownloadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MyPlayer1 As YouTube_To_MP3.MyPlayer
    Friend WithEvents btnOptions As System.Windows.Forms.PictureBox
    Friend WithEvents btnHelp As System.Windows.Forms.PictureBox
    Friend WithEvents CMS_Help As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents RegisterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lbl_tab_search As System.Windows.Forms.Label
    Friend WithEvents lbl_tab_music As System.Windows.Forms.Label
    Friend WithEvents llRemove As System.Windows.Forms.LinkLabel
    Friend WithEvents llAddLocalFile As System.Windows.Forms.LinkLabel
    Friend WithEvents CMS_Options As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LanguageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Auto picks the ANSI or Unicode entry point at run time. HandleRef keeps the owning object
    ''' alive until the native call returns, so its handle stays valid.
    ''' </summary>
    Public Declare Auto Function GetWindowLong Lib "user32.dll" (
        ByVal hWnd As System.Runtime.InteropServices.HandleRef,
        ByVal nIndex As Integer
        ) As Integer

    ''' <summary>
    ''' The return value is the attribute's previous value, which can be kept to restore it later.
    ''' </summary>
    Public Declare Auto Function SetWindowLong Lib "user32.dll" (
        ByVal hWnd As System.Runtime.InteropServices.HandleRef,
        ByVal nIndex As Integer,
        ByVal dwNewLong As Integer
        ) As System.IntPtr

#Region "Private"
    ''' <summary>
    ''' Every field in this region starts at its type's default or a fixed value when the form is
    ''' built.
    ''' </summary>
    Private mouse_offset As Point
    Private ismove As Boolean = False
    Private showUnregNote As Boolean = False
    Private SelectFirst As Boolean = False
    ''' <summary>
    ''' The delegate is created once, with the instance, so every use shares the same target,
    ''' _CheckUpdateComplete.
    ''' </summary>
    Private CheckUpdateComplete As New DelegateCheckComplete(AddressOf _CheckUpdateComplete)
#End Region

#Region "Public"
    'total infor about downloaded file
    Public TotalCount As Integer = 0
    ''' <summary>
    ''' A Double holds the running size sum, so it does not overflow the way an Integer could.
    ''' </summary>
    Public TotalSize As Double = 0
    Public isSearching As Boolean = False

    Private SearchNoResult As Boolean = False
    ''' <summary>
    ''' The form starts with the download tab as the current tab.
    ''' </summary>
    Public CurrentTab As TabStatus = TabStatus.Download

    'fun stuff
    Private color_selected As Color = Color.FromArgb(9, 67, 118)
    Private color_normal As Color = Color.FromArgb(46, 47, 46)
    Private color_hover As Color = Color.FromArgb(213, 211, 211)
    ''' <summary>
    ''' An Int16 holds only -32768 to 32767.
    ''' </summary>
    Private i As Int16 = 0

#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base form is disposed even if disposing the components throws.
        Try
            ' When disposing is False the call comes from the finalizer, so managed objects such
            ' as components must not be touched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
