' Declares the state of the main Windows Forms window: its designer-created controls, paths to the
' database, config and readme files, startup and exit flags, lists used for sorting, a CRC32
' helper, and native calls used for list view styling. The constructor builds the controls, and
' Dispose releases them when the form closes. The class is Partial, so every field here is shared
' by all of the form's methods. The two DllImport functions let the form send raw window messages
' to its list view.
Imports CISOFormats
Imports System.Runtime.InteropServices
Imports System.IO
Imports Microsoft.Win32
Imports Microsoft.VisualBasic.FileIO
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent creates and wires every designer control, so it must run before any of
    ''' the WithEvents fields below are used, because they are Nothing until then.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base Form is disposed even if disposing the component
        ' container throws.
        Try
            ' Managed components are released only on an explicit Dispose (disposing True) and
            ' only when the container was actually created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These fields are declared WithEvents so that Handles clauses bind to them, and assigning a
    ''' new control to a field moves those handlers to the new control.
    ''' </summary>
    Friend WithEvents SearchSubfoldersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PSVitaReadyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AutoAddCopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents VerifyISOsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents backgroundWorkerRenaming As System.ComponentModel.BackgroundWorker
    Friend WithEvents columnVerifiedCRC32 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ISOCRC32ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents backgroundWorkerAddingFiles As System.ComponentModel.BackgroundWorker
    Friend WithEvents columnPublisher As System.Windows.Forms.ColumnHeader
    Friend WithEvents columnLang As System.Windows.Forms.ColumnHeader
    Friend WithEvents PublisherToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LanguagesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents checkBoxSimple As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonEmpty As System.Windows.Forms.Button
    Friend WithEvents columnFormat As System.Windows.Forms.ColumnHeader
    Friend WithEvents FormatToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _imageListIcons As System.Windows.Forms.ImageList
    Friend WithEvents columnParentalLevel As System.Windows.Forms.ColumnHeader
    Friend WithEvents columnFirmware As System.Windows.Forms.ColumnHeader
    Friend WithEvents ParentalLevelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FirmwareToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    'For ListView Full Item Select
    Public Const LVM_SETEXTENDEDLISTVIEWSTYLE As Integer = &H1036
    ''' <summary>
    ''' These constants are sent through SendMessage as LVM_SETEXTENDEDLISTVIEWSTYLE; wParam is the
    ''' mask of styles to change and lParam their new values, so passing this value in both turns on
    ''' double buffering.
    ''' </summary>
    Public Const LVS_EX_DOUBLEBUFFER As Integer = &H10000

    'PSP Database File, CFG File Path and Readme File Path
    Public PSPDatabaseFile As String
    Public ReadmeFile As String
    Public CFGFilePath As String
    ''' <summary>
    ''' These defaults stay in effect until code changes them: the built-in database is assumed, no
    ''' startup error is flagged, and exit is allowed.
    ''' </summary>
    Public BuiltInDatabase As Boolean = True
    Public StartError As Boolean = False
    Public AllowExit As Boolean = True


    'The thread
    Dim _thread As Threading.Thread

    'The search object
    Dim _SearchInsideFolders As New SearchInsideFolders

    'for saving the list of added files and folders
    Public ListOfAddedFilesAndFolders As New ArrayList

    'for saving the list of found psp file from scan
    Dim ListOfFoundFiles As New ArrayList

    'For Sortings
    Dim listOfLangs As ArrayList = New ArrayList From {"Arabic, ar, ara", "Chinese, zh, zho", "Czech, cs, ces", "Danish, da, dan", "German, de, deu", "Greek, el, ell", "English, en, eng", "Spanish, es, spa", "Finnish, fi, fin", "French, fr, fra", "Hindi, hi, hin", "Hungarian, hu, hun", "Italian, it, ita", "Japanese, ja, jpn", "Korean, ko, kor", "Dutch, nl, nld", "Norwegian, no, nor", "Polish, pl, pol", "Portuguese, pt, por", "Swedish, sv, swe", "Turkish, tr, tur"}
    ''' <summary>
    ''' Each entry lists one region's aliases, separated by commas; some parts are padded with
    ''' spaces, so splitting on commas needs trimming before values are compared.
    ''' </summary>
    Dim listOfRegions As ArrayList = New ArrayList From {"US, NTSC-U , 1, R1, Region1, USA", "EU, PAL    , 2, R2, Region2, EUR", "JP, NTSC-J , 2, R2, Region2, JPN", "AS, NTSC   , 3, R3, Region3, ASIA", "KO, NTSC   , 3, R3, Region3, KOR"}

    'CRC32 Object
    Dim GetCrc32 As New CRC32

    'For Getting Format
    Dim getFormat As String = ""

    'For Full Item Select
    <DllImport("uxtheme", CharSet:=CharSet.Unicode)>
    Public Shared Function SetWindowTheme(ByVal hWnd As IntPtr, ByVal textSubAppName As String, ByVal textSubIdList As String) As Integer
        ' Leave function empty
    End Function
    ''' <summary>
    ''' With DllImport the runtime calls the native export and ignores the managed body, so these
    ''' empty bodies never run; the Integer parameters only suit messages whose arguments fit in 32
    ''' bits.
    ''' </summary>
    <DllImport("user32.dll", CharSet:=CharSet.Auto)>
    Public Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As IntPtr
        ' Leave function empty
    End Function
End Class
