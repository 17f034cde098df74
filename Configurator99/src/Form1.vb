Imports System
Imports System.io
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.Data
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports SetUpManifest

''' <summary>
''' Form1 does no interactive work: its Load handler runs the whole installation in a fixed order
''' and then ends the process, so the small borderless window only appears while the steps run.
''' </summary>
Public Class Form1

 Public bossForm As System.Windows.Forms.Form

 ''' <summary>
 ''' The STA attribute gives the thread the apartment model that Windows Forms and the COM WshShell
 ''' objects used for shortcuts expect.
 ''' </summary>
 <STAThread()> _
 Shared Sub Main()
  Application.Run(New Form1())
 End Sub

 Public Sub New()
  MyBase.New()

  'This call is required by the Windows Form Designer.
  InitializeComponent()

  'Add any initialization after the InitializeComponent() call

 End Sub

  Private AppStartupFolder As String
 ''' <summary>
 ''' Filled from the manifest's UserInstallFolder and used only in the log; files themselves go to
 ''' pi.InstallationDestination.
 ''' </summary>
 Private InstallFolder As String
  ''' <summary>
  ''' Opened by StartLogging and closed both at the end of Load and in the Closing handler.
  ''' </summary>
  Private logFile As StreamWriter
  ''' <summary>
  ''' Each writer reopens this in append mode and closes it again, so BatchSetup.bat is complete on
  ''' disk after every call.
  ''' </summary>
  Private batchFile As streamwriter
   ''' <summary>
   ''' Replaced wholesale by the deserialized manifest in LoadManifest, so every later step must
   ''' run after that call.
   ''' </summary>
   Private pi As New SetUpManifest.ProductInfo
   ''' <summary>
   ''' The folder holding the running executable; Setup.manifest is expected beside it.
   ''' </summary>
   Private UnZipFolder As String = Application.StartupPath

   ''' <summary>
   ''' LoadManifest must run first because every later step reads pi, and StartLogging must precede
   ''' MoveFiles because MoveFiles writes to logFile.
   ''' </summary>
   Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
       Me.Text = "Installing...."
       LoadManifest()
       ' The batch writers only append, so a BatchSetup.bat left by an earlier run would
       ' otherwise have its commands run again.
       If File.Exists(pi.InstallationDestination + "\BatchSetup.bat") Then
            File.Delete(pi.InstallationDestination + "\BatchSetup.bat")
       End If
       DisplayWarning()
       StartLogging()
       MoveFiles()
       UpdateRegistry()
       LaunchBatchJob()
       ' The log is closed here so its lines are written out before End stops the process.
       logFile.Close()
       End
   End Sub

   Private Sub DisplayWarning()
       ' The warning is skipped when the manifest's key equals the value GetLicenseKey derives
       ' from UserName; otherwise the modal box shows before any file is copied.
       If pi.LicenseKey =pi.GetLicenseKey(pi.UserName) Then Exit Sub
       MsgBox("This copy of SetupDirector is NOT LICENSED for distribution. " & _
       "Any distribution of this file is a violation to US Copyright law and " & _
       "international treaty." & vbCrLf & vbCrLf & _
       "The registered version does not display this message.", MsgBoxStyle.Exclamation)
   End Sub

  'Start Error/Activity logging
  Private Sub StartLogging()

   ' The destination is created here because the log lives inside it; AppendText adds to an
   ' existing log, so repeated runs accumulate in one file.
   If Not (Directory.Exists(pi.InstallationDestination)) Then
    Directory.CreateDirectory(pi.InstallationDestination)
   End If
   'use  filename
   logFile = File.AppendText(pi.InstallationDestination & "\SetupLog.log")

   logFile.WriteLine("***** Installation Log Started ****" & Date.Now)
   logFile.WriteLine("Setup Manifest loaded" & Date.Now)
   logFile.WriteLine("InstallFolder is " & InstallFolder)
  End Sub

  'Restore the Serialized Program List and Registry Key List
  Private Sub LoadManifest()
   ' FileMode.Open throws when Setup.manifest is missing, and nothing here catches it, so the
   ' install stops before any other step.
   Dim readStream As FileStream
   Dim s As XmlSerializer = New XmlSerializer(GetType(SetUpManifest.ProductInfo))

   'Open a file for reading. 
   readStream = New FileStream(UnZipFolder & Path.DirectorySeparatorChar & "Setup.manifest", FileMode.Open)

   pi = CType(s.Deserialize(readStream), SetUpManifest.ProductInfo)
   readStream.Close()
   'Set Install Folder to default location
   InstallFolder = pi.UserInstallFolder

  End Sub

  'Copy all files to the proper locations
  Private Sub MoveFiles()
   ' Each entry's path has its "[User Install Folder]" token stripped to leave a relative folder
   ' that is appended to both the source and the destination roots.
   Dim fileTotal As Integer = pi.InstallFilesLength
   Dim installFiles As InstallFile() = pi.InstallFiles

   Dim fileTargetFolder As String
   Dim fileDestinationFolder As String
   Dim fileSource As String

    For i As Integer = 1 To fileTotal - 1
     Dim InstallFile As InstallFile = installFiles(i)

       ' Example: "[User Install Folder]\bin\app.exe" gives "\bin", which becomes "\bin\"; a root
       ' file such as "[User Install Folder]\app.exe" gives "\", which falls to the else branch
       ' and stays "\".
       fileTargetFolder = Path.GetDirectoryName(InstallFile.InstallFilePath.Replace("[User Install Folder]", ""))
       If fileTargetFolder.Length > 1 Then
           fileTargetFolder &= Path.DirectorySeparatorChar
       Else
        fileTargetFolder = "\"
       End If

       fileSource = pi.InstallationSource & fileTargetFolder & Path.GetFileName(InstallFile.InstallFilePath)
       ' The destination folder always ends in "\", as CopyFileToDestination needs.
       fileDestinationFolder = pi.InstallationDestination & fileTargetFolder

       ' Entries under \SetupDirector\ are not copied or logged, but shortcuts and batch lines
       ' below are still created for them.
       If fileTargetFolder <> (Path.DirectorySeparatorChar & "SetupDirector" & Path.DirectorySeparatorChar) Then  'don't copy setup director directory this is done by setup
           CopyFileToDestination(fileSource, fileDestinationFolder)
        logFile.WriteLine(fileSource & " copied to ==>" & fileDestinationFolder)
       End If

     ' Shortcuts and batch commands all point at the installed copy in the destination, not at
     ' the source file; a shortcut is made only where the user chose its kind in Setup.
     If InstallFile.Desktop AndAlso pi.UserSelectDesktopShortcut Then 'Add Shortcuts to the Desktop
      AddToDesktop(fileDestinationFolder & Path.GetFileName(InstallFile.InstallFilePath))
     End If
     If InstallFile.StartMenu AndAlso pi.UserSelectStartMenu Then 'Add Shortcuts to the Start Menu/[Company]/[App Name]
      AddToStartMenu(fileDestinationFolder & Path.GetFileName(InstallFile.InstallFilePath))
     End If
       If InstallFile.RegisterAsComPlus Then ' Register Files needing COM+ registration
           AddComPlus(fileDestinationFolder & Path.GetFileName(InstallFile.InstallFilePath))
       End If
       If InstallFile.InstallAsWindowsService Then ' register files needing to be installed as Windows Service
           AddToWinService(fileDestinationFolder & Path.GetFileName(InstallFile.InstallFilePath))
       End If
   Next

  End Sub

  ' Things to do after all files are copied
  '   -Update Registry
  '   -Install Windows Services
  '   -Install COM+
  '   -Other command line programs

  Public Function CopyFileToDestination(ByVal fileToCopy As String, ByVal dest As String) As Boolean
     ' The file name is appended straight onto dest, so dest must already end with a separator;
     ' FileMode.Create overwrites an existing target. False is returned only when a stream cannot
     ' be opened, while copy errors are shown inside CopyData.
     Dim FromFile As Stream
     Dim ToFile As Stream
     Dim FileName As String = Path.GetFileName(fileToCopy)
     Dim ToFileName As String = dest & FileName

     If Not Directory.Exists(dest) Then
     Directory.CreateDirectory(dest)
     End If

     Try
        FromFile = File.Open(fileToCopy, FileMode.Open, FileAccess.Read)
        ToFile = File.Open(ToFileName, FileMode.Create, FileAccess.Write)
   Try
    ' Try the copy
    CopyData(FromFile, ToFile)
   Catch eCopyError As Exception
    ' The copy failed, so display the problem
    MsgBox("Copy Error" & eCopyError.Message)
   Finally
    ' Close the streams
    FromFile.Close()
    ToFile.Close()
   End Try
     Catch eFileOpen As Exception
   ' Couldn't create the file
   If Not (FromFile Is Nothing) Then
    ' Close the from file
    FromFile.Close()
   End If
   If Not (ToFile Is Nothing) Then
    ' Close the to file
    ToFile.Close()
   End If
   ' Show the problem
   MsgBox("File Open Error" & eFileOpen.Message)
   Return False
  End Try
  ' The copy worked
  Return True
 End Function

  ' Copy the data from one stream into the other
   Private Sub CopyData(ByVal FromStream As Stream, ByVal ToStream As Stream)
    ' Create an area to store the bytes as they are transferred
   Dim bytes(4096) As Byte
    ' The buffer has 4097 elements but at most 4096 bytes are read per pass; a 10000-byte file is
    ' read as 4096, 4096, 1808, then 0, which ends the loop.
    Dim BytesRead As Integer

   ' Errors are shown and swallowed here, so the caller's Finally still closes both streams.
   Try
    ' Read the first block from the file
    BytesRead = FromStream.Read(bytes, 0, 4096)
    ' Loop until the whole file is copied
    Do While (BytesRead > 0)
     ' Write the data to the ToStream
     ToStream.Write(bytes, 0, BytesRead)
     ' Read the next block from the file
     BytesRead = FromStream.Read(bytes, 0, 4096)
    Loop
   Catch ex As Exception
    ' Show the error
    MsgBox(ex.Message, MsgBoxStyle.Critical, "-C")
   End Try
  End Sub

   ''' <summary>
   ''' The shortcut is named after the file without its extension; CreateShortcut only builds the
   ''' object and Save writes the .lnk. WindowStyle 1 is a normal window, and ", 0" picks the
   ''' file's first icon.
   ''' </summary>
   Private Sub AddToDesktop(ByVal pgm As String)
       Dim shortcutName As String = Path.GetFileNameWithoutExtension(pgm)

       Dim shell As New IWshRuntimeLibrary.WshShell()
       Dim DesktopFolder As String = shell.SpecialFolders.Item("Desktop")
       Dim shortcut As IWshRuntimeLibrary.IWshShortcut

       shortcut = CType(shell.CreateShortcut(DesktopFolder & "\" & shortcutName & ".lnk"), IWshRuntimeLibrary.IWshShortcut)
       shortcut.TargetPath = pgm
       shortcut.WindowStyle = 1
       shortcut.Description = "Run " & shortcutName
       ' The working directory is the desktop here, whereas the Start-menu shortcut uses the
       ' program's own folder.
       shortcut.WorkingDirectory = DesktopFolder
       shortcut.IconLocation = pgm & ", 0"
       shortcut.Save()
   End Sub

   Private Sub AddToStartMenu(ByVal pgm As String)
       Dim shortcutName As String = Path.GetFileNameWithoutExtension(pgm)

       Dim shell As New IWshRuntimeLibrary.WshShell()
       Dim ProgramsFolder As String = shell.SpecialFolders.Item("Programs")
       ' Shortcuts go under Programs\Company\Product, and that folder is created when missing.
       Dim CompanyFolder As String = ProgramsFolder & "\" & pi.Company & "\" & pi.Product
       If Not (Directory.Exists(CompanyFolder)) Then
           Directory.CreateDirectory(CompanyFolder)
       End If

       Dim shortcut As IWshRuntimeLibrary.IWshShortcut

       shortcut = CType(shell.CreateShortcut(CompanyFolder & "\" & shortcutName & ".lnk"), IWshRuntimeLibrary.IWshShortcut)
       shortcut.TargetPath = pgm
       shortcut.WindowStyle = 1
       shortcut.Description = "Run " & shortcutName
       shortcut.WorkingDirectory = Directory.GetParent(pgm).FullName
       shortcut.IconLocation = pgm & ", 0"
       shortcut.Save()
   End Sub

  Private Sub AddComPlus(ByVal pgm As String)
     batchFile = File.AppendText(pi.InstallationDestination & "\BatchSetup.bat")
     ' The path is wrapped in quotes so spaces survive in the batch command.
     batchFile.WriteLine(GetNetPath() & "\regasm " & Chr(34) & pgm & Chr(34) & " /codebase")
     batchFile.Close()
  End Sub

  Private Sub AddToWinService(ByVal pgm As String)
     batchFile = File.AppendText(pi.InstallationDestination & "\BatchSetup.bat")
     ' This runs the framework's InstallUtil on the installed file when the batch job starts, not
     ' now.
     batchFile.WriteLine(GetNetPath() & "\InstallUtil " & Chr(34) & pgm & Chr(34))
     batchFile.Close()
  End Sub

  ''' <summary>
  ''' The framework folder is derived from the running runtime version with its last part dropped:
  ''' for example "4.0.30319.42000" becomes "%windir%\Microsoft.Net\Framework\v4.0.30319".
  ''' </summary>
  Private Function GetNetPath() As String
     Dim i As Integer
     Dim netver As String
     Dim winPath As String = Environment.GetEnvironmentVariable("windir")

     netver = Environment.Version.ToString
     i = netver.LastIndexOf(".")
     Return winPath & System.IO.Path.DirectorySeparatorChar & "Microsoft.Net\Framework\v" & netver.Substring(0, i)

  End Function

  ''' <summary>
  ''' Each manifest entry selects a hive by its ID text, opens the subkey writable, writes one
  ''' value and closes the subkey; Nothing entries are skipped.
  ''' </summary>
  Private Sub UpdateRegistry()
   Dim Key, Subkey As Microsoft.Win32.RegistryKey
   Dim keyTotal As Integer = pi.RegistryKeyLength
   Dim RegistryKeys As SetUpManifest.RegistryKey()

   RegistryKeys = pi.RegistryKeys

   For i As Integer = 0 To keyTotal - 1
    If RegistryKeys(i) Is Nothing Then Continue For
    Select Case RegistryKeys(i).ID
     Case "HKEY_CLASSES_ROOT"
      Key = Registry.ClassesRoot
      Subkey = Registry.ClassesRoot.OpenSubKey(RegistryKeys(i).Key, True)
     Case "HKEY_CURRENT_USER"
      Key = Registry.CurrentUser
      Subkey = Registry.CurrentUser.OpenSubKey(RegistryKeys(i).Key, True)
     Case "HKEY_LOCAL_MACHINE"
      Key = Registry.LocalMachine
      Subkey = Registry.LocalMachine.OpenSubKey(RegistryKeys(i).Key, True)
     Case "HKEY_USERS"
      Key = Registry.Users
      Subkey = Registry.Users.OpenSubKey(RegistryKeys(i).Key, True)
     Case "HKEY_CURRENT_CONFIG"
      Key = Registry.CurrentConfig
      Subkey = Registry.CurrentConfig.OpenSubKey(RegistryKeys(i).Key, True)
     Case Else
   End Select

   ' CreateSubKey builds the whole key path, including any missing intermediate keys.
   If Subkey Is Nothing Then Subkey = Key.CreateSubKey(RegistryKeys(i).Key)
   ' True means a string value, False an Integer written as a DWORD.
   If RegistryKeys(i).ValueType Then
    ' Example: "[User Install Folder]\app.exe" with destination "C:\Apps\X" becomes
    ' "C:\Apps\X\app.exe"; the replaced text is also stored back into the manifest object.
    RegistryKeys(i).StringValue = RegistryKeys(i).StringValue.Replace("[User Install Folder]", pi.InstallationDestination)
    Subkey.SetValue(RegistryKeys(i).FieldName, RegistryKeys(i).StringValue)
   Else
    Subkey.SetValue(RegistryKeys(i).FieldName, RegistryKeys(i).DwordValue)
   End If
   Subkey.Close()
  Next
 End Sub

  Private Sub LaunchBatchJob()
     ' Appending Pause keeps the console open, and it also makes a batch file exist even when no
     ' component or service lines were written, so the job then still runs.
     If pi.PauseBatch Then
        batchFile = File.AppendText(pi.InstallationDestination & "\BatchSetup.bat")
        batchFile.WriteLine("Pause")
        batchFile.Close()
     End If
     If Not File.Exists(pi.InstallationDestination & "\BatchSetup.bat") Then
        Exit Sub
     End If
   Dim bat As Process = New Process()
     ' The bare file name is paired with WorkingDirectory set to the destination, and shell
     ' execution is what lets a .bat file be started directly.
     bat.StartInfo.FileName = "BatchSetup.bat"
     bat.StartInfo.WorkingDirectory = pi.InstallationDestination
     bat.StartInfo.UseShellExecute = True

       Try
           ' Start does not wait, so Load goes on to close the log and end the installer while
           ' the batch job keeps running.
           bat.Start()

       Catch except As Exception
           System.Windows.Forms.MessageBox.Show(except.Message, "Error Starting Batch Job")
       End Try
   End Sub

 ''' <summary>
 ''' Covers the log when the form closes by some path other than the end of Load.
 ''' </summary>
 Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
   logFile.Close()

 End Sub

   ''' <summary>
   ''' A click on the form ends the process at once, without waiting for any step.
   ''' </summary>
   Private Sub Form1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Click
       End

   End Sub

 End Class
