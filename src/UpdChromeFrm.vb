Imports System.IO
Imports System.IO.Compression
Imports System.Net
Imports Microsoft.Win32

''' <summary>
''' Dialog that, on its first activation, fetches a driver matching the installed browser's version,
''' unpacks it in the temp folder and copies the executable into Main.DrvFolder; Button1 closes the
''' form and stays disabled while that work runs.
''' </summary>
Public Class UpdChromeFrm
    ''' <summary>
    ''' Guards the Activated handler so the download runs once, not every time the form regains
    ''' focus.
    ''' </summary>
    Private FirstTime As Boolean = True
    ''' <summary>
    ''' When non-empty, it is named in the success message as the button the user should click
    ''' again.
    ''' </summary>
    Public CallMode As String = ""

    ''' <summary>
    ''' Fallback returned by GetChromeVersion when neither registry key exists; callers may set it
    ''' before showing the form.
    ''' </summary>
    Public ChrVer As String = ""
    ''' <summary>
    ''' Reads the browser's executable path from the App Paths key, machine-wide first and then
    ''' per-user, and returns that file's version string, or ChrVer, or "Not found".
    ''' </summary>
    Public Function GetChromeVersion() As String
        Dim sValue As String
        ' vbNullString selects the key's default value, which holds the executable's full path.
        sValue = Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths\chrome.exe", vbNullString, Nothing)
        If sValue Is Nothing Then
            sValue = Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths\chrome.exe", vbNullString, Nothing)
            If sValue Is Nothing Then
                If ChrVer.Length > 0 Then
                    Return ChrVer
                Else
                    Return "Not found"
                End If

            End If
        End If
        ' Reached only when a path was found; the version comes from the executable's version
        ' resource.
        Dim fvi As FileVersionInfo = FileVersionInfo.GetVersionInfo(sValue)
        Return fvi.FileVersion
    End Function

    Public Function DownloadAndInstallChromeDriver() As Boolean
        Try
            Dim strCurVer As String = GetChromeVersion()
            ' The sentinel is compared as a literal string, so it must match what GetChromeVersion
            ' returns.
            If strCurVer = "Not found" Then
                MsgBox("Unable to get the current version of chrome browser." & vbCrLf & vbCrLf & "Please visit https://chromedriver.storage.googleapis.com/index.html and download the latest Chrome Driver and copy it" & vbCrLf & "manually to the HDL folder:" & Main.DrvFolder)
                Button1.Enabled = True
                Return False
            End If
            Button1.Enabled = False
            ' Drops the last dotted part, e.g. "120.0.6099.109" becomes "120.0.6099", which is
            ' then used as the release-lookup suffix.
            strCurVer = strCurVer.Substring(0, strCurVer.LastIndexOf("."c))
            Dim iChrVer As Integer = 0
            ' The first three characters give the major version, e.g. 120; a two-digit major such
            ' as "99." is not numeric and falls back to 115.
            If IsNumeric(Mid(strCurVer, 1, 3)) Then
                iChrVer = Int(Mid(strCurVer, 1, 3))
            Else
                iChrVer = 115
            End If

            Dim Link As String = ""
            Dim fName As String = "chromedriver_win32.zip"
            Dim LatestVer As String = ""
            Dim DnldLink As String = ""
            Using Client As New WebClient
            With Client
                ' Majors above 114 use the newer release feed, whose zip has a hyphenated name and
                ' holds the driver in a subfolder; older majors use the flat, underscore-named
                ' zip.
                If iChrVer > 114 Then
                    Link = " https://googlechromelabs.github.io/chrome-for-testing/LATEST_RELEASE_" & strCurVer
                    fName = "chromedriver-win32.zip"
                    ' The lookup returns the exact driver version that is placed into the download
                    ' URL.
                    LatestVer = .DownloadString(Link)
                    DnldLink = "https://storage.googleapis.com/chrome-for-testing-public/" & LatestVer & "/win32/chromedriver-win32.zip"
                Else
                    Link = "https://chromedriver.storage.googleapis.com/LATEST_RELEASE_" & strCurVer
                    LatestVer = .DownloadString(Link)
                    fName = "chromedriver_win32.zip"
                    DnldLink = "https://chromedriver.storage.googleapis.com/" & LatestVer & "/chromedriver_win32.zip"
                End If

                Label1.Text = "Downloading Chrome Driver. Please wait...."
                ' Short sleeps plus DoEvents let the label repaint, since all of this work runs on
                ' the UI thread.
                System.Threading.Thread.Sleep(200)
                Application.DoEvents()
                .DownloadFile(DnldLink, Path.GetTempPath & "\" + fName)
                Label1.Text = "File downloaded."
                System.Threading.Thread.Sleep(100)
                Application.DoEvents()
            End With
            End Using
            If FileIO.FileSystem.FileExists(Path.GetTempPath & "\" + fName) Then
                ' Clears what an earlier run extracted, either the subfolder or the loose
                ' executable, depending on which zip layout applies.
                If iChrVer > 114 Then
                    If FileIO.FileSystem.DirectoryExists(Path.GetTempPath & "\chromedriver-win32") Then
                        FileIO.FileSystem.DeleteDirectory(Path.GetTempPath & "\chromedriver-win32", FileIO.DeleteDirectoryOption.DeleteAllContents)
                    End If
                Else
                    If FileIO.FileSystem.FileExists(Path.GetTempPath & "\chromedriver.exe") Then
                        FileIO.FileSystem.DeleteFile(Path.GetTempPath & "\chromedriver.exe")
                    End If
                End If
            Else
                Label1.Text = "Downloaded file does not exist..."
                MsgBox("Downloaded File Does not exist.")
                Button1.Enabled = True
                Return False
            End If
            Label1.Text = "Moving the file to right folder....."
            System.Threading.Thread.Sleep(100)
            Try
                Using archive As ZipArchive = ZipFile.OpenRead(Path.GetTempPath & fName)
                    For Each entry As ZipArchiveEntry In archive.Entries
                        ' Entries are extracted under the temp folder with their relative paths
                        ' kept, so the newer zip yields a chromedriver-win32 subfolder.
                        Dim fullPath As String = Path.Combine(Path.GetTempPath, entry.FullName)
                        Dim dirPath As String = Path.GetDirectoryName(fullPath)
                        If Not Directory.Exists(dirPath) Then
                            Directory.CreateDirectory(dirPath)
                        End If
                        ' An entry whose name ends in a separator is a directory and has no file
                        ' name, so only files are written.
                        If Not String.IsNullOrEmpty(Path.GetFileName(fullPath)) Then
                            entry.ExtractToFile(fullPath, True)
                        End If
                    Next
                End Using

            Catch ex As Exception
                MsgBox("Error in unzipping the file" & vbCrLf & vbCrLf & ex.ToString)
                Label1.Text = "Error occurred. Please contact Data Loader support."
                Button1.Enabled = True
                Return False
            End Try
            Try
                ' The source path follows the extraction layout chosen by iChrVer; overwrite is on
                ' so an existing driver in the target folder is replaced.
                FileIO.FileSystem.CopyFile(Path.GetTempPath & If(iChrVer > 114, "\chromedriver-win32", "") & "\chromedriver.exe", Main.DrvFolder & "\chromedriver.exe", True)
            Catch ex As Exception
                MsgBox("Error in copying the file to Data Loader folder." & vbCrLf & vbCrLf & ex.ToString)
                Label1.Text = "Error occurred. Please contact Data Loader support."
                Button1.Enabled = True
                Return False
            End Try
            Label1.Text = "Driver updated successfully." & vbCrLf & vbCrLf _
            & IIf(CallMode = "", "Please click close button to close this dialog", "You may now close this dialog and click " & CallMode & " Button again")
            Button1.Enabled = True
            Return True
        Catch ex As Exception
            Button1.Enabled = True
            Label1.Text = "Error occurred. Please contact Data Loader support."
            MsgBox("Error occurred during downloading and installing the Chrome Driver." & vbCrLf & ex.ToString & vbCrLf & vbCrLf & ex.StackTrace)
            Return False
        End Try
    End Function

    Private Sub UpdChromeFrm_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs on Activated rather than Load, so the form is already shown while the blocking download
    ''' runs.
    ''' </summary>
    Private Sub UpdChromeFrm_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If FirstTime = True Then
            FirstTime = False
            DownloadAndInstallChromeDriver()
        End If
    End Sub
End Class
