' Downloads one chosen placemark archive from an FTP server into a per-user folder and opens it in
' a desktop viewer. Main builds the folder path in the shared userAppData field, then calls
' downloadFile, which reads the checked option on frmMain to pick the remote URL and local file
' name, streams the file to disk and starts the viewer on it. getFiles takes another path: it
' fetches the whole set through the WinINet FtpGetFile call on the shared hConnection handle, then
' shows the form. userAppData must be set by Main before either download routine runs.
Imports System.Runtime.InteropServices

Module modMain

    Public Const buildDate = "    March 8, 2018"
    ''' <summary>
    ''' These are local file names; each option on frmMain maps to one of them, prefixed with
    ''' userAppData.
    ''' </summary>
    Public Const kmzName = "PrideRio_Geodetic_Control.kmz"
    Public Const kmzNameInv = "PrideRio_Geodetic_Control_Inv.kmz"
    Public Const kmlName = "PrideRio_Geodetic_Control.kml"
    Public Const kmzMName = "PrideRio_Geodetic_Control_M.kmz"
    Public Const kmzD1Name = "PrideRio_Geodetic_Control_D1.kmz"
    Public Const kmzD2Name = "PrideRio_Geodetic_Control_D2.kmz"
    Public Const kmzD3Name = "PrideRio_Geodetic_Control_D3.kmz"
    Public Const kmzD4Name = "PrideRio_Geodetic_Control_D4.kmz"
    Public Const kmzD5Name = "PrideRio_Geodetic_Control_D5.kmz"
    Public Const kmzD6Name = "PrideRio_Geodetic_Control_D6.kmz"
    Public Const kmzD7Name = "PrideRio_Geodetic_Control_D7.kmz"
    Public Const kmzD8Name = "PrideRio_Geodetic_Control_D8.kmz"
    Public Const kmzD9Name = "PrideRio_Geodetic_Control_D9.kmz"
    Public Const kmzCountyName = "PrideRio_Geodetic_Control_County.kmz"
    Public Const ftpAddr = "files.geodata.example"
    Public Const ftpPath = "/Geod/Google/"

    ''' <summary>
    ''' getFiles passes FILE_ATTRIBUTE_NORMAL for the saved file and ORs INTERNET_FLAG_RELOAD with
    ''' FTP_TRANSFER_TYPE_BINARY as its transfer flags.
    ''' </summary>
    Public Const MAX_PATH = 260
    Public Const INTERNET_FLAG_RELOAD = &H80000000
    Public Const NO_ERROR = 0
    Public Const FILE_ATTRIBUTE_NORMAL = &H80
    Public Const ERROR_NO_MORE_FILES = 18
    Public Const INTERNET_OPEN_TYPE_PRECONFIG = 0
    Public Const INTERNET_INVALID_PORT_NUMBER = 0
    Public Const INTERNET_SERVICE_FTP = 1
    Public Const FTP_TRANSFER_TYPE_BINARY = &H2

    ''' <summary>
    ''' In this declaration both names are String. Main sets userAppData with a trailing backslash,
    ''' and both download routines prefix it to file names.
    ''' </summary>
    Public tStr, userAppData As String

    ''' <summary>
    ''' getFiles passes hConnection to FtpGetFile as the FTP session handle, so it must hold an open
    ''' session before that call.
    ''' </summary>
    Public hOpen As Long
    Public hConnection As Long

    ''' <summary>
    ''' This is the ANSI WinINet entry point. It copies a remote file to a local path and returns
    ''' True on success.
    ''' </summary>
    Declare Function FtpGetFile Lib "wininet.dll" Alias "FtpGetFileA" _
                            (ByVal hFtpSession As IntPtr, _
                            ByVal lpszRemoteFile As String, _
                            ByVal lpszNewFile As String, _
                            ByVal fFailIfExists As Boolean, _
                            ByVal dwFlagsAndAttributes As Integer, _
                            ByVal dwFlags As Integer, _
                            ByVal dwContext As IntPtr) As Boolean

    ''' <summary>
    ''' If APPDATA is "C:\Data", userAppData ends as "C:\Data\MnAppsData\" and the D3 file is saved
    ''' as "C:\Data\MnAppsData\PrideRio_Geodetic_Control_D3.kmz".
    ''' </summary>
    Sub Main()

        'Make a temporary directory for the downloaded files, if necessary.
        userAppData = Environ("APPDATA") + "\MnAppsData"
        ' The folder is created only when it is missing, so repeated runs reuse it and overwrite
        ' files inside it.
        If Not My.Computer.FileSystem.DirectoryExists(userAppData) Then
            My.Computer.FileSystem.CreateDirectory(userAppData)
        End If
        ' The separator is added after the directory check, so every later concatenation gives a
        ' full file path.
        userAppData += "\"

        downloadFile()

    End Sub

    ''' <summary>
    ''' Gets the URL and target path from the form, copies the response stream to disk in 1 KB
    ''' chunks, then starts the viewer on the file. The launch runs even when the download failed.
    ''' </summary>
    Public Sub downloadFile()

        Dim spcGoogleEarth As String
        Dim buffer(1023) As Byte
        Dim n, t As Integer

        Dim addr As String = ""
        Dim locFileName As String = ""

        ' The first checked option in this order wins. If none is checked, addr stays empty,
        ' WebRequest.Create raises an exception, and the Catch shows its message.
        If frmMain.optAll.Checked Then
            addr = "ftp://files.geodata.example/Geod/Google/" + kmzName
            locFileName = userAppData + kmzName
        ElseIf frmMain.optInvisible.Checked Then
            addr = "ftp://files.geodata.example/Geod/Google/PrideRio_Geodetic_ControlInv.kmz"
            locFileName = userAppData + kmzNameInv
        ElseIf frmMain.optM.Checked Then
            addr = "ftp://files.geodata.example/Geod/Google/PrideRio_Geodetic_ControlM.kmz"
            locFileName = userAppData + kmzMName
        ElseIf frmMain.opt1.Checked Then
            addr = "ftp://files.geodata.example/Geod/Google/PrideRio_Geodetic_ControlD1.kmz"
            locFileName = userAppData + kmzD1Name
        ElseIf frmMain.opt2.Checked Then
            addr = "ftp://files.geodata.example/Geod/Google/PrideRio_Geodetic_ControlD2.kmz"
            locFileName = userAppData + kmzD2Name
        ElseIf frmMain.opt3.Checked Then
            addr = "ftp://files.geodata.example/Geod/Google/PrideRio_Geodetic_ControlD3.kmz"
            locFileName = userAppData + kmzD3Name
        ElseIf frmMain.opt4.Checked Then
            addr = "ftp://files.geodata.example/Geod/Google/PrideRio_Geodetic_ControlD4.kmz"
            locFileName = userAppData + kmzD4Name
        ElseIf frmMain.opt5.Checked Then
            addr = "ftp://files.geodata.example/Geod/Google/PrideRio_Geodetic_ControlD5.kmz"
            locFileName = userAppData + kmzD5Name
        ElseIf frmMain.opt6.Checked Then
            addr = "ftp://files.geodata.example/Geod/Google/PrideRio_Geodetic_ControlD6.kmz"
            locFileName = userAppData + kmzD6Name
        ElseIf frmMain.opt7.Checked Then
            addr = "ftp://files.geodata.example/Geod/Google/PrideRio_Geodetic_ControlD7.kmz"
            locFileName = userAppData + kmzD7Name
        ElseIf frmMain.opt8.Checked Then
            addr = "ftp://files.geodata.example/Geod/Google/PrideRio_Geodetic_ControlD8.kmz"
            locFileName = userAppData + kmzD8Name
        ElseIf frmMain.opt9.Checked Then
            addr = "ftp://files.geodata.example/Geod/Google/PrideRio_Geodetic_ControlD9.kmz"
            locFileName = userAppData + kmzD9Name
        End If
        ' Both streams start as Nothing, so Finally closes only the ones that were actually
        ' opened.
        Dim fileStream As System.IO.Stream = Nothing
        Dim responseStream As System.IO.Stream = Nothing
        Try
            Dim request As System.Net.FtpWebRequest = System.Net.WebRequest.Create(addr)
            ' This logs in anonymously with an empty password.
            request.Credentials = New System.Net.NetworkCredential("anonymous", "")
            request.Method = System.Net.WebRequestMethods.Ftp.DownloadFile

            responseStream = request.GetResponse().GetResponseStream
            ' File.Create truncates an existing file, but it is reached only after the server
            ' responds, so a failed request leaves any earlier copy untouched.
            fileStream = System.IO.File.Create(locFileName)

            ' Setting t to 1 lets the loop start. Read returns 0 at end of stream, which ends the
            ' loop, and it can return fewer than 1024 bytes, so Write uses t.
            t = 1
            Do While (t >= 1)
                t = responseStream.Read(buffer, 0, 1024)
                If (t > 0) Then
                    fileStream.Write(buffer, 0, t)
                    n = n + t
                    ' Pumping messages here keeps the window responsive during long transfers.
                    Application.DoEvents()
                End If
            Loop
        Catch ex As Exception
            ' After the message, execution falls through to the viewer launch.
            MessageBox.Show(ex.Message)
        Finally
            If fileStream IsNot Nothing Then fileStream.Close()
            If responseStream IsNot Nothing Then responseStream.Close()
        End Try
        'Start Google Earth...
        If System.IO.File.Exists("C:\Program Files\Google\Google Earth Pro\client\googleearth.exe") = True Then
            ' The two install locations are tried in order, and the first that exists is used. The
            ' triple quotes wrap the executable path in quotes, and the local file path is passed
            ' as the argument string.
            spcGoogleEarth = """C:\Program Files\Google\Google Earth Pro\client\googleearth.exe"""
            System.Diagnostics.Process.Start(spcGoogleEarth, locFileName)
        ElseIf System.IO.File.Exists("C:\Program Files (x86)\Google\Google Earth\client\googleearth.exe") = True Then
            spcGoogleEarth = """C:\Program Files (x86)\Google\Google Earth\client\googleearth.exe"""
            System.Diagnostics.Process.Start(spcGoogleEarth, locFileName)
        Else
            ' The message appears only when neither executable path exists.
            MsgBox("Error!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Google Earth not Found.")
        End If
    End Sub

    ''' <summary>
    ''' Each call overwrites its local copy, because fFailIfExists is False. The first failure
    ''' exits, so later files are not fetched and the form is not shown.
    ''' </summary>
    Private Sub getFiles()
        'Attempt each file download...
        If Not FtpGetFile(hConnection, kmzName, userAppData + kmzName, False, FILE_ATTRIBUTE_NORMAL, INTERNET_FLAG_RELOAD Or FTP_TRANSFER_TYPE_BINARY, 0) Then Exit Sub
        If Not FtpGetFile(hConnection, kmzMName, userAppData + kmzMName, False, FILE_ATTRIBUTE_NORMAL, INTERNET_FLAG_RELOAD Or FTP_TRANSFER_TYPE_BINARY, 0) Then Exit Sub
        If Not FtpGetFile(hConnection, kmzD1Name, userAppData + kmzD1Name, False, FILE_ATTRIBUTE_NORMAL, INTERNET_FLAG_RELOAD Or FTP_TRANSFER_TYPE_BINARY, 0) Then Exit Sub
        If Not FtpGetFile(hConnection, kmzD2Name, userAppData + kmzD2Name, False, FILE_ATTRIBUTE_NORMAL, INTERNET_FLAG_RELOAD Or FTP_TRANSFER_TYPE_BINARY, 0) Then Exit Sub
        If Not FtpGetFile(hConnection, kmzD3Name, userAppData + kmzD3Name, False, FILE_ATTRIBUTE_NORMAL, INTERNET_FLAG_RELOAD Or FTP_TRANSFER_TYPE_BINARY, 0) Then Exit Sub
        If Not FtpGetFile(hConnection, kmzD4Name, userAppData + kmzD4Name, False, FILE_ATTRIBUTE_NORMAL, INTERNET_FLAG_RELOAD Or FTP_TRANSFER_TYPE_BINARY, 0) Then Exit Sub
        If Not FtpGetFile(hConnection, kmzD5Name, userAppData + kmzD5Name, False, FILE_ATTRIBUTE_NORMAL, INTERNET_FLAG_RELOAD Or FTP_TRANSFER_TYPE_BINARY, 0) Then Exit Sub
        If Not FtpGetFile(hConnection, kmzD6Name, userAppData + kmzD6Name, False, FILE_ATTRIBUTE_NORMAL, INTERNET_FLAG_RELOAD Or FTP_TRANSFER_TYPE_BINARY, 0) Then Exit Sub
        If Not FtpGetFile(hConnection, kmzD7Name, userAppData + kmzD7Name, False, FILE_ATTRIBUTE_NORMAL, INTERNET_FLAG_RELOAD Or FTP_TRANSFER_TYPE_BINARY, 0) Then Exit Sub
        If Not FtpGetFile(hConnection, kmzD8Name, userAppData + kmzD8Name, False, FILE_ATTRIBUTE_NORMAL, INTERNET_FLAG_RELOAD Or FTP_TRANSFER_TYPE_BINARY, 0) Then Exit Sub
        If Not FtpGetFile(hConnection, kmzD9Name, userAppData + kmzD9Name, False, FILE_ATTRIBUTE_NORMAL, INTERNET_FLAG_RELOAD Or FTP_TRANSFER_TYPE_BINARY, 0) Then Exit Sub

        'Show the form...
        frmMain.Show()
        ' Focus goes to Continue after the form is shown, matching what the form's Load handler
        ' does.
        frmMain.btnContinue.Focus()
    End Sub

End Module
