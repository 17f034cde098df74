Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic
Imports System
Imports System.ComponentModel
Imports System.IO
Imports SetUpManifest
Imports System.Windows.Forms.ToolTip
Imports Microsoft.Win32
Imports System.Drawing.Bitmap
Imports System.Drawing
Imports IWshRuntimeLibrary
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Windows Forms requires the single-threaded apartment on the UI thread. Without it, the
    ''' common dialogs this form declares, such as OpenFileDialog1 and FolderBrowserDialog1, and
    ''' other COM-based controls can fail when shown. Application.Run starts the message loop and
    ''' blocks until the form closes, so nothing placed after it runs while the tool is open.
    ''' </summary>
    <STAThread()> _
    Public Shared Sub Main()
        System.Windows.Forms.Application.Run(New Form1)
    End Sub
    ''' <summary>
    ''' The controls declared below as WithEvents fields are Nothing until the designer's
    ''' initialization call runs. Any code in this constructor that touches a control must come
    ''' after that call, or it will throw a NullReferenceException.
    ''' </summary>
    Public Sub New()
        ' Field initializers, such as the ProductInfo assigned to pi, run after this base call and
        ' before InitializeComponent. So pi already exists when the controls are built.
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The disposing flag is True when Dispose is called explicitly and False when the call
        ' comes from finalization. Managed components are released only in the first case, because
        ' during finalization they may already have been collected.
        If disposing Then
            ' The components container can be Nothing when no designer component needed one, so it
            ' is tested before use.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Always reached, whichever branch ran, so the base form still releases its window handle
        ' and child controls.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods bind to these controls with Handles clauses. Assigning a different
    ''' control to one of these fields moves those handlers to the new instance.
    ''' </summary>
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btnGenBrowseSetupImage As System.Windows.Forms.Button
    Friend WithEvents btnGenBrowseLogo As System.Windows.Forms.Button
    Friend WithEvents btnGenBrowseBG As System.Windows.Forms.Button
    Friend WithEvents tbGenBgmFile As System.Windows.Forms.TextBox
    Friend WithEvents tbGenSetupMessage As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lbGenLogoFile As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents tbGenCompany As System.Windows.Forms.TextBox
    Friend WithEvents tbGenProduct As System.Windows.Forms.TextBox
    Friend WithEvents tbGenVersion As System.Windows.Forms.TextBox
    Friend WithEvents tbGenSetupLocation As System.Windows.Forms.TextBox
    Friend WithEvents tbGenEdition As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' MainMenu, MenuItem and ContextMenu are the classic menu classes. Their items raise Click
    ''' events rather than the ToolStrip events used by MenuStrip.
    ''' </summary>
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents lvFiColRegAsm As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvFiColStartMenu As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvFiColDeskTop As System.Windows.Forms.ColumnHeader
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cbxRebootWindows As System.Windows.Forms.CheckBox
    Friend WithEvents mnuBuyLicense As System.Windows.Forms.MenuItem
    Friend WithEvents LabelTab3Help As System.Windows.Forms.Label
    Friend WithEvents Label1Tab2Help2 As System.Windows.Forms.Label
    Friend WithEvents LabelTab1Help As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ctxMenuMainApplication As System.Windows.Forms.MenuItem
    Friend WithEvents ctxMenuClearMarks As System.Windows.Forms.MenuItem
    Friend WithEvents ctxMenuCOMplus As System.Windows.Forms.MenuItem
    Friend WithEvents ctxMenuWindowService As System.Windows.Forms.MenuItem
    Friend WithEvents ctxMenuAddToStartMenu As System.Windows.Forms.MenuItem
    Friend WithEvents ctxMenuPlaceOnDesktop As System.Windows.Forms.MenuItem
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents rbGenNoUninstall As System.Windows.Forms.RadioButton
    Friend WithEvents rbGenUninstall As System.Windows.Forms.RadioButton
    Friend WithEvents mnuRegViewLicense As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRegEnterLicense As System.Windows.Forms.MenuItem
    Friend WithEvents mnuProductRegistration As System.Windows.Forms.MenuItem
    Friend WithEvents lvFiColFilePath As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents lvFiColWinService As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents cbFilPause As System.Windows.Forms.CheckBox
    Friend WithEvents lvColumnRoot As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents lvColumnValueType As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnRegSoftware As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnRegDiscard As System.Windows.Forms.Button
    Friend WithEvents combRegRoot As System.Windows.Forms.ComboBox
    Friend WithEvents btnRegImport As System.Windows.Forms.Button
    Friend WithEvents tbRegKey As System.Windows.Forms.TextBox
    Friend WithEvents tbRegName As System.Windows.Forms.TextBox
    Friend WithEvents rbRegStringType As System.Windows.Forms.RadioButton
    Friend WithEvents rbRegIntegerType As System.Windows.Forms.RadioButton
    Friend WithEvents tbRegValue As System.Windows.Forms.TextBox
    Friend WithEvents btnRegCompany As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnRegProduct As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents btnRegVersion As System.Windows.Forms.Button
    Friend WithEvents btnRegEdition As System.Windows.Forms.Button
    Friend WithEvents btnRegUserInstallDirectory As System.Windows.Forms.Button
    Friend WithEvents btnRegSeparator As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents btnRegAdd As System.Windows.Forms.Button
    Friend WithEvents btnRegReplace As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnRegModify As System.Windows.Forms.Button
    Friend WithEvents btnRegRemove As System.Windows.Forms.Button
    Friend WithEvents lvRegEntries As System.Windows.Forms.ListView
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents btnGenShowSetup As System.Windows.Forms.Button
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents lbGenCompany As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents tabFiles As System.Windows.Forms.TabPage
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents tabGeneral As System.Windows.Forms.TabPage
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents lvColumnValue As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvColumnName As System.Windows.Forms.ColumnHeader
    Friend WithEvents lbGenProduct As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lvColumnKey As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents mnuFileOpenGeneralTab As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileOpenFileTab As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileOpenRegistryTab As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileGenerateManifest As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileExit As System.Windows.Forms.MenuItem
    Friend WithEvents tbGenLogoImage As System.Windows.Forms.TextBox
    Friend WithEvents tbGenSetupImage As System.Windows.Forms.TextBox
    Friend WithEvents lbGenSetupLocation As System.Windows.Forms.Label
    Friend WithEvents LabelSetupImage As System.Windows.Forms.Label
    Friend WithEvents btnGenBrowseLicense As System.Windows.Forms.Button
    Friend WithEvents tbGenLicenseFile As System.Windows.Forms.TextBox
    Friend WithEvents btnGenBrowseSetup As System.Windows.Forms.Button
    Friend WithEvents lvInstallFiles As System.Windows.Forms.ListView
    Friend WithEvents tvInstallFiles As System.Windows.Forms.TreeView
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents tabRegistry As System.Windows.Forms.TabPage
    Friend WithEvents btnFilCreateStagingFolder As System.Windows.Forms.Button
    Friend WithEvents tbFilStagingFolder As System.Windows.Forms.TextBox
#End Region

    ''' <summary>
    ''' Created as soon as the form is constructed, so it is never Nothing for the form's lifetime.
    ''' It is Public, so code outside the form can read or replace it.
    ''' </summary>
    Public pi As New ProductInfo
    ''' <summary>
    ''' Both completion markers start False and change only when the form's code assigns them.
    ''' </summary>
    Private Tab1Done As Boolean = False
    Private Tab2Done As Boolean = False
    ''' <summary>
    ''' The folder path fields in this block start as Nothing, not an empty string. A test that must
    ''' treat "not set" and "blank" alike needs String.IsNullOrEmpty rather than a comparison with
    ''' "".
    ''' </summary>
    Private PgmFolder As String
    Private AppFolder As String
    ''' <summary>
    ''' All six flags start at -1 rather than the Integer default of 0. Code that reads a flag
    ''' before assigning it sees -1, so a test such as Flag &gt;= 0 tells an assigned flag from an
    ''' untouched one.
    ''' </summary>
    Private FlagSetup As Integer = -1
    Private FlagUninstall As Integer = -1
    Private FlagBackground As Integer = -1
    Private FlagSetupImage As Integer = -1
    Private FlagLogoImage As Integer = -1
    Private FlagLicense As Integer = -1
    Private ProjectFolder As String
    Private SolutionFolder As String
    Private StagingFolder As String
    ''' <summary>
    ''' The reader is held in a field rather than a Using block, so its file stays open between
    ''' calls. It stays open until code closes or disposes rg. The form's Dispose above releases
    ''' only the components container.
    ''' </summary>
    Private rg As StreamReader
    ''' <summary>
    ''' Starts as Nothing. When filled from StreamReader.ReadLine, Nothing also marks the end of the
    ''' stream, so the same test cannot tell "never read" from "no more lines".
    ''' </summary>
    Private regLine As String
    Private regFile As String
    Private LastFocus As FocusOn
    ''' <summary>
    ''' Integer fields default to 0, which is also the index of the first ListView item. A value of
    ''' 0 here therefore does not by itself mean that nothing is selected.
    ''' </summary>
    Private lvRegSelected As Integer
    ''' <summary>
    ''' Both button-state markers start False until code assigns them.
    ''' </summary>
    Private ImportBtnState As Boolean
    Private ReadNextBtnState As Boolean
    Private SetupFolder As String
    Private UninstallDestination As String

End Class
