' Shows the installed Chrome, Edge and Firefox browser versions and the versions of the driver
' executables kept in DrvFolder, and lets the user update each driver. On load, browser versions
' come from helpers on other forms or from the registry. Driver versions come from running each
' driver with a version flag and taking one space-separated word of its output. Chrome and Edge
' updates are handed to UpdChromeFrm and the UpdEdgeDriver dialog. The Firefox update scrapes the
' geckodriver releases page for the newest version, downloads its win32 zip into DrvFolder,
' removes the old executable and extracts the new one.
Imports System.Net
Imports System.Threading
Imports System.IO.Compression
Imports Microsoft.Win32
Imports AngleSharp
Public Class UpdDrvManually
    Private Sub UpdDrvManually_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim ChromeVer As String = ""
        ChromeVer = UpdChromeFrm.GetChromeVersion
        If ChromeVer = "Not found" Then

            Label2.Text = "Unable to verify the current Chrome Browser version."
        Else
            Label2.Text = "Installed Chrome browser version:" & ChromeVer
        End If

        ' A missing or failing driver yields an empty string, so the label then shows only its
        ' prefix.
        Label22.Text = "Current Chrome Driver Ver.:" & GetChrDriverVer()

        Dim EdgeVer As String = ""
        EdgeVer = UpdEdgeDriver.GetEdgeVersion

        If EdgeVer = "Not found" Then

            Label3.Text = "Unable to verify the current MS Edge browser version"

        Else
            Label3.Text = "Intstalled Edge browser version:" & EdgeVer
        End If
        Label33.Text = "Current Edge Driver Ver.:" & GetEdgeDriverVer()

        Dim FFVer As String = ""
        FFVer = GetFireFoxVer()

        ' The test must match the capitalised "Not Found" that GetFireFoxVer returns, not the "Not
        ' found" of GetFireFoxPath.
        If FFVer = "Not Found" Then

            Label5.Text = "Unable to verify the current FireFox browser version"

        Else
            Label5.Text = "Installed FireFox browser version:" & FFVer
        End If
        Label55.Text = "Current FireFox Driver Ver.:" & GetFireFoxDriverVer()

    End Sub


    ''' <summary>
    ''' Reads the default value of the firefox.exe App Paths key, machine-wide first and then
    ''' per-user, and returns the file version of that executable.
    ''' </summary>
    Private Function GetFireFoxVer() As String
        Dim FireFoxPath As String = CType(Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths\firefox.exe", Nothing, Nothing), String)
        ' Registry.GetValue gives Nothing when the key or value is absent, so only that case falls
        ' through to the next lookup; an empty string would not.
        If Object.Equals(FireFoxPath, Nothing) Then
            FireFoxPath = CType(Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths\firefox.exe", Nothing, Nothing), String)
            If Object.Equals(FireFoxPath, Nothing) Then
                Return "Not Found"
            End If
        End If
        Dim verinfo As System.Diagnostics.FileVersionInfo = System.Diagnostics.FileVersionInfo.GetVersionInfo(FireFoxPath)
        Return verinfo.FileVersion
    End Function

    ''' <summary>
    ''' Same two-step lookup as GetFireFoxVer, but returns the path itself, with a lowercase "Not
    ''' found" when both keys are absent.
    ''' </summary>
    Public Function GetFireFoxPath() As String
        Dim FireFoxPath As String = CType(Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths\firefox.exe", Nothing, Nothing), String)
        If Object.Equals(FireFoxPath, Nothing) Then
            FireFoxPath = CType(Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths\firefox.exe", Nothing, Nothing), String)
            If Object.Equals(FireFoxPath, Nothing) Then
                Return "Not found"
            End If
        End If

        Return FireFoxPath
    End Function

    ''' <summary>
    ''' Runs geckodriver with -V and takes the second word of its output; for example, output
    ''' beginning "geckodriver 0.33.0" gives "0.33.0". A missing executable or output with fewer
    ''' than two words lands in the Catch and gives "".
    ''' </summary>
    Private Function GetFireFoxDriverVer() As String
        Try
            Dim startInfo As New ProcessStartInfo() With {
                .FileName = DrvFolder & "\geckodriver.exe",
                .Arguments = "-V",
                .UseShellExecute = False,
                .CreateNoWindow = True,
                .RedirectStandardOutput = True
            }
            Using proc As New Process() With {
                .StartInfo = startInfo
            }
            proc.Start()
            Dim output As String = proc.StandardOutput.ReadToEnd()
            Dim Ver As String() = Split(output, " ")
            Return Ver(1)
            End Using

        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Same approach as GetFireFoxDriverVer, using -v and the second word of the output.
    ''' </summary>
    Private Function GetChrDriverVer() As String
        Try
            Dim startInfo As New ProcessStartInfo() With {
                .FileName = DrvFolder & "\chromedriver.exe",
                .Arguments = "-v",
                .UseShellExecute = False,
                .CreateNoWindow = True,
                .RedirectStandardOutput = True
            }
            Using proc As New Process() With {
                .StartInfo = startInfo
            }
            proc.Start()
            Dim output As String = proc.StandardOutput.ReadToEnd()
            Dim Ver As String() = Split(output, " ")
            Return Ver(1)
            End Using

        Catch ex As Exception
            Return ""
        End Try
    End Function

    Private Function GetEdgeDriverVer() As String
        Try
            Dim startInfo As New ProcessStartInfo() With {
                .FileName = DrvFolder & "\msedgedriver.exe",
                .Arguments = "-v",
                .UseShellExecute = False,
                .CreateNoWindow = True,
                .RedirectStandardOutput = True
            }
            Using proc As New Process() With {
                .StartInfo = startInfo
            }
            proc.Start()
            Dim output As String = proc.StandardOutput.ReadToEnd()
            Dim Ver As String() = Split(output, " ")
            ' For this driver the version is taken as the fourth space-separated word of the
            ' output.
            Return Ver(3)
            End Using

        Catch ex As Exception
            Return ""
        End Try
    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Label2 acts as the only record of a finished Chrome update; once it reads this text,
        ' later clicks just show a message.
        If Label2.Text = "Driver updated successfully" Then
            MsgBox("Driver already updated")
            Exit Sub
        End If

        If UpdChromeFrm.DownloadAndInstallChromeDriver() Then
            ' The browser version shown in Label2 is overwritten here.
            Label2.Text = "Driver updated successfully"
            Label22.Text = "Current Chrome Driver Ver.:" & GetChrDriverVer()
        End If

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' ShowDialog blocks until the Edge dialog closes, so the driver version is read only after
        ' any update it made.
        UpdEdgeDriver.ShowDialog()
        Label33.Text = "Current Edge Driver Ver.:" & GetEdgeDriverVer()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' The Boolean result is ignored; the outcome is shown only through Label6 and message
        ' boxes.
        DownloadAndInstallFFDriver()

    End Sub


    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    Public Function GetFFLatestVersion() As String
        ' Sets TLS 1.2 for the whole application before the HTTPS request to GitHub.
        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12

        Using client As New WebClient()
            Dim htmlContent As String = client.DownloadString("https://github.com/mozilla/geckodriver/releases")
            Dim parser = New AngleSharp.Html.Parser.HtmlParser()
            Dim document As Html.Dom.IHtmlDocument = parser.ParseDocument(htmlContent)
            ' Only an exact match on the whole class attribute counts, and the first match is
            ' taken as the latest release; its last word is the version. With no match the result
            ' is Nothing.
            Dim elements = document.QuerySelectorAll("[class=""Link--primary Link""]")
            '<a href="/mozilla/geckodriver/releases/tag/v0.33.0/" data-view-component="true" class="Link--primary Link">geckodriver 0.33.0</a>
            Return elements.Select(Function(element) element.TextContent).FirstOrDefault()?.Trim(" "c, ControlChars.Cr, ControlChars.Lf).Split(" "c).Last()


        End Using
    End Function

    ''' <summary>
    ''' Calls GetFFLatestVersion through the form's default instance, which fetches the releases
    ''' page again. If the version is Nothing, the concatenation produces
    ''' ".../download/v/geckodriver-v-win32.zip".
    ''' </summary>
    Private Shared Function GetFFUrl() As String
        'https://github.com/mozilla/geckodriver/releases/download/v0.33.0/geckodriver-v0.33.0-win32.zip

        Dim latestversion As String = ""
        latestversion = UpdDrvManually.GetFFLatestVersion()

        Return "https://github.com/mozilla/geckodriver/releases/download/v" & latestversion & "/geckodriver-v" & latestversion & "-win32.zip"
    End Function

    Public Function DownloadAndInstallFFDriver() As Boolean

        Try

            ' The version here and the one inside GetFFUrl come from two separate page loads.
            Dim latestversion As String = GetFFLatestVersion()
            Dim FFDrvUrl As String = GetFFUrl()

            ' This local file name must match the one used for the download, the existence check,
            ' the extraction and the final delete.
            Dim oldfilename As String = "geckodriver-v" & latestversion & "-win32.zip"
            Label6.Text = "Downloading  Driver. Please wait...."
            ' The download runs synchronously on the UI thread; the pause and DoEvents let the
            ' label repaint first.
            Thread.Sleep(200)
            Application.DoEvents()
            Using downloadClient As New WebClient()
                downloadClient.DownloadFile(FFDrvUrl, DrvFolder & "\" & oldfilename)
            End Using
            Label6.Text = "File downloaded."
            Thread.Sleep(100)
            Application.DoEvents()
            'Delete exe before expanding zip
            If FileIO.FileSystem.FileExists(DrvFolder & "\" & oldfilename) Then
                ' The old executable is removed only once the zip is on disk, because
                ' ExtractToDirectory throws if a file it would write already exists.
                If FileIO.FileSystem.FileExists(DrvFolder & "\geckodriver.exe") Then
                    FileIO.FileSystem.DeleteFile(DrvFolder & "\" & "geckodriver.exe")
                End If
            Else
                Label6.Text = "Downloaded file does not exist..."
                MsgBox("Downloaded File Does not exist.")
                Return False
            End If
            'Expand files and delete zip file

            Try
                ' If extraction fails, the old executable has already been deleted and the zip
                ' stays in DrvFolder.
                ZipFile.ExtractToDirectory(DrvFolder & "\" & oldfilename, DrvFolder)

            Catch ex As Exception
                'Exception when extract the files
                MsgBox("Error in unzipping the file" & vbCrLf & vbCrLf & ex.ToString)
                Label6.Text = "Error occurred. Please contact Data Loader support."
                Return False

            End Try

            Label6.Text = "Driver updated successfully."
            'Delete downloaded File
            FileIO.FileSystem.DeleteFile(DrvFolder & "\" & oldfilename)

            Return True

        Catch ex As Exception
            ' Catches failures from the scrape, the download and the file deletes, and reports
            ' them as a failed update.
            Label6.Text = "Error occurred. Please contact Data Loader support."
            MsgBox("Error occurred during downloading and installing the Firefox Driver." &
                   vbCrLf & ex.ToString &
                   vbCrLf & vbCrLf & ex.StackTrace)
            Return False
        End Try

    End Function

End Class
