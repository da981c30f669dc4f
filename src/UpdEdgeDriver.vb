' Brings the browser driver in line with the installed browser build. The version comes from the
' registry, or from EdgeVer as a fallback. The matching driver zip is downloaded into a
' timestamped temp folder and extracted, msedgedriver.exe is copied into Main.DrvFolder, and the
' temp folder is then deleted. The work runs once, on the UI thread, when the form is first
' activated. Label1 reports progress, and Button1 stays disabled until every exit path turns it
' back on. Each failure shows a message, deletes the temp folder and returns False.
Imports System.IO
Imports System.Net
Imports System.Net.Security

Imports System.Security.Cryptography.X509Certificates
Imports System.IO.Compression
Imports System.Security.AccessControl

Imports Microsoft.Win32
Public Class UpdEdgeDriver
    ''' <summary>
    ''' Activated fires every time the form regains focus, so this flag makes the update start only
    ''' on the first activation.
    ''' </summary>
    Dim FirstTime As Boolean = True
    ''' <summary>
    ''' When empty, the success text tells the user to click close; otherwise it names this button
    ''' as the one to press again.
    ''' </summary>
    Public CallMode As String = ""
    ''' <summary>
    ''' Used only when neither registry value exists; it starts as an empty string because
    ''' GetEdgeVersion reads its Length.
    ''' </summary>
    Public EdgeVer As String = ""

    Public Function GetEdgeVersion() As String
        ' The machine-wide install key is tried first, then the per-user key, then EdgeVer. The
        ' "Not found" result is the sentinel that the caller tests for.
        Dim EdgeVersion As String = Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\WOW6432Node\Microsoft\EdgeUpdate\Clients\{56EB18F8-B008-4CBD-B6D2-8C97FE7E9062}", "pv", Nothing)
        If EdgeVersion Is Nothing Then
            EdgeVersion = Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\Microsoft\Edge\BLBeacon", "version", Nothing)
            If EdgeVersion Is Nothing Then
                ' EdgeVer must not be Nothing here, or Length throws.
                If EdgeVer.Length > 0 Then
                    GetEdgeVersion = EdgeVer
                Else
                    GetEdgeVersion = "Not found"
                End If
            Else
                GetEdgeVersion = EdgeVersion
            End If
        Else
            GetEdgeVersion = EdgeVersion
        End If
    End Function

    Public Function DownloadAndInstallEdgeDriver() As Boolean
        ' Declared outside the Try so every Catch can delete it; the name is day, month, year,
        ' hour, minute and second run together, so runs in different seconds get separate folders.
        Dim toFolder As String = Path.GetTempPath + "\" + Format(Now, "ddMMyyyyHHmmss")
        Try
            Dim EdgeVersion As String = GetEdgeVersion()
            ' The version check comes before Button1 is disabled, so the form can still be closed
            ' when no version is found.
            If EdgeVersion = "Not found" Then
                MsgBox("Unable to get the current version of Edge browser." +
                             vbCrLf + vbCrLf + "Please visit https://developer.microsoft.com/en-us/microsoft-edge/tools/webdriver/ and download the latest Edge Driver and copy it" + vbCrLf +
                             "manually to the HDL folder:" & Main.DrvFolder)
                Button1.Enabled = True
                DownloadAndInstallEdgeDriver = False
                Exit Function
            End If
            Button1.Enabled = False
            Dim ZipFiletoget As String = "edgedriver_win32.zip"
            Label1.Text = "Downloading Edge Driver. Please wait...."
            ' The pause plus DoEvents lets Label1 repaint before the blocking download, since this
            ' code runs inside the Activated handler.
            Threading.Thread.Sleep(200)
            Application.DoEvents()
            If My.Computer.FileSystem.DirectoryExists(toFolder) = False Then
                My.Computer.FileSystem.CreateDirectory(toFolder)
            End If
            Using client As New WebClient()
                ' The path segment is the exact version string, so the driver fetched matches the
                ' browser build read above.
                Dim fileToDownload = "https://msedgedriver.azureedge.net/" + EdgeVersion + "/" + ZipFiletoget
                Dim saveLocation = toFolder + "\" + ZipFiletoget
                ' DownloadFile blocks until done; network or HTTP errors fall through to the outer
                ' Catch.
                client.DownloadFile(fileToDownload, saveLocation)
            End Using
            Label1.Text = "File downloaded."
            Threading.Thread.Sleep(100)
            Application.DoEvents()
            ' Any existing msedgedriver.exe in the temp folder is removed before extraction.
            If FileIO.FileSystem.FileExists(toFolder + "\" + ZipFiletoget) Then
                If FileIO.FileSystem.FileExists(toFolder + "\msedgedriver.exe") Then
                    FileIO.FileSystem.DeleteFile(toFolder + "\msedgedriver.exe")
                End If
            Else
                Label1.Text = "Downloaded file does not exist..."
                MsgBox("Downloaded File does not exist.")
                Button1.Enabled = True
                If (My.Computer.FileSystem.DirectoryExists(toFolder)) Then
                    My.Computer.FileSystem.DeleteDirectory(toFolder, FileIO.DeleteDirectoryOption.DeleteAllContents)
                End If
                DownloadAndInstallEdgeDriver = False
                Exit Function
            End If
            Label1.Text = "Moving the file to right folder....."
            Threading.Thread.Sleep(100)
            Try
                Using archive As ZipArchive = ZipFile.OpenRead(toFolder + "\" + ZipFiletoget)
                    Dim extractRoot As String = Path.GetFullPath(toFolder)
                    ' The trailing separator stops the prefix test below from accepting a sibling
                    ' folder, e.g. root C:\T\a would otherwise match C:\T\ab\x.
                    If Not extractRoot.EndsWith(Path.DirectorySeparatorChar.ToString()) Then
                        extractRoot = extractRoot + Path.DirectorySeparatorChar
                    End If
                    For Each entry As ZipArchiveEntry In archive.Entries
                        ' GetFullPath resolves ".." segments, so any entry that lands outside the
                        ' extraction root fails the check and is skipped silently.
                        Dim entryTargetFilePath As String = Path.GetFullPath(Path.Combine(extractRoot, entry.FullName))
                        If Not entryTargetFilePath.StartsWith(extractRoot, StringComparison.OrdinalIgnoreCase) Then
                            Continue For
                        End If
                        Dim entryDir As String = Path.GetDirectoryName(entryTargetFilePath)
                        If (Not Directory.Exists(entryDir)) Then
                            Directory.CreateDirectory(entryDir)
                        End If
                        ' Directory entries end in a separator and give an empty file name, so for
                        ' them only the folder is created.
                        If Not String.IsNullOrEmpty(Path.GetFileName(entryTargetFilePath)) Then
                            entry.ExtractToFile(entryTargetFilePath, True)
                        End If
                    Next
                End Using
            Catch ex As Exception
                MsgBox("Error in unzipping the file" + vbCrLf + vbCrLf + ex.ToString)
                Label1.Text = "Error occurred. Please contact Data Loader support."
                Button1.Enabled = True
                If (My.Computer.FileSystem.DirectoryExists(toFolder)) Then
                    My.Computer.FileSystem.DeleteDirectory(toFolder, FileIO.DeleteDirectoryOption.DeleteAllContents)
                End If
                DownloadAndInstallEdgeDriver = False
                Exit Function
            End Try
            Try
                ' The exe must sit at the zip root; if it is not there, CopyFile throws and the
                ' Catch below reports it. Overwrite replaces the driver already in place.
                FileIO.FileSystem.CopyFile(toFolder + "\msedgedriver.exe", Main.DrvFolder & "\msedgedriver.exe", True)
            Catch ex As Exception
                MsgBox("Error in copying the file to  HDLDrivers folder." + vbCrLf + vbCrLf + ex.ToString)
                Label1.Text = "Error occurred. Please contact Data Loader support."
                Button1.Enabled = True
                If (My.Computer.FileSystem.DirectoryExists(toFolder)) Then
                    My.Computer.FileSystem.DeleteDirectory(toFolder, FileIO.DeleteDirectoryOption.DeleteAllContents)
                End If
                DownloadAndInstallEdgeDriver = False
                Exit Function
            End Try
            ' The temp folder is removed on success as well, so no run leaves it behind.
            If (My.Computer.FileSystem.DirectoryExists(toFolder)) Then
                My.Computer.FileSystem.DeleteDirectory(toFolder, FileIO.DeleteDirectoryOption.DeleteAllContents)
            End If
            ' With CallMode "Load", for example, the text ends "You may now close this dialog and
            ' click Load Button again".
            Label1.Text = "Driver updated successfully." + vbCrLf + vbCrLf & IIf(CallMode = "", "Please click close button", "You may now close this dialog and click " + CallMode + " Button again")
            Button1.Enabled = True
            DownloadAndInstallEdgeDriver = True
        Catch ex As Exception
            Button1.Enabled = True
            Label1.Text = "Error occurred. Please contact Data Loader support."
            MsgBox("Error occurred during downloading and installing the Edge Driver." + vbCrLf + ex.ToString() + vbCrLf + vbCrLf + ex.StackTrace)
            If (My.Computer.FileSystem.DirectoryExists(toFolder)) Then
                My.Computer.FileSystem.DeleteDirectory(toFolder, FileIO.DeleteDirectoryOption.DeleteAllContents)
            End If
            DownloadAndInstallEdgeDriver = False
        End Try
    End Function

    Private Sub UpdEdgeDriver_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If FirstTime Then
            FirstTime = False
            DownloadAndInstallEdgeDriver()
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Button1 only closes the form, and it is disabled while the update runs.
        Me.Close()
    End Sub
End Class
