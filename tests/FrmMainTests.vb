''' <summary>
''' Tests for the program's main form. One test launches the executable under mono and uses xdotool
''' to detect a new window carrying the title. The other tests use the default frmMain and frmAbout
''' instances. The Continue tests point APPDATA at a fresh temporary folder and choose District 3.
''' They compare the saved file with the file at served, which some tests move aside and always
''' restore in Finally. Message boxes that would block a click are closed by a timer, which records
''' their captions.
''' </summary>
Public Class FrmMainTests

    Private Const title = "View PrideRio Geodetic Control Points"

    ''' <summary>
    ''' Clicks the button while a timer closes each message box that opens, and returns their
    ''' captions in order.
    ''' </summary>
    Private Shared Function ClickClosingMessageBoxes(button As Button) As List(Of String)
        Dim captions As New List(Of String)
        ' Ticks are handled by the message loop of each open message box, so they fire while
        ' PerformClick is still blocked.
        Using timer As New Timer With {.Interval = 200}
            AddHandler timer.Tick, Sub()
                                       ' ToList takes a snapshot first, because closing a box
                                       ' changes OpenForms during the loop.
                                       For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal).ToList()
                                           captions.Add(box.Text)
                                           box.Close()
                                       Next
                                   End Sub
            timer.Start()
            button.PerformClick()
        End Using
        ' Holds captions in closing order, and is empty if no modal form appeared.
        Return captions
    End Function

    Private Shared Function WindowsTitled(text As String) As String()
        ' Prints the id of each matching visible window, one per line.
        Dim search = Process.Start(New ProcessStartInfo("xdotool", "search --onlyvisible --name """ + text + """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Return search.StandardOutput.ReadToEnd().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    <Fact>
    Public Sub StartShowsFrmMain()
        ' Other tests' windows may still stand, so the program's own window is a new one.
        Dim before = WindowsTitled(title)
        Using program = Process.Start("mono", """" + Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "MnViewControl.exe") + """")
            Try
                ' Polls for up to 30000 ms for a window id that was not in before; SpinUntil
                ' returns False on timeout.
                Assert.True(Threading.SpinWait.SpinUntil(Function() WindowsTitled(title).Except(before).Any(), 30000))
            Finally
                ' Runs in Finally so a failed assertion does not leave the program running.
                If Not program.HasExited Then program.Kill()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub AboutOpensFrmAboutWithBuildDate()
        ' If an earlier test disposed the form, reading the default instance creates a new one.
        Dim main = MyProject.Forms.frmMain
        main.Show()
        main.btnAbout.PerformClick()
        Dim about = MyProject.Forms.frmAbout
        Assert.True(about.Visible)
        ' Trim keeps the check independent of whitespace around buildDate.
        Assert.Contains(buildDate.Trim(), about.lblBuildDate.Text)
        about.Close()
        main.Close()
    End Sub

    <Fact>
    Public Sub ExitClosesFrmMain()
        Dim main = MyProject.Forms.frmMain
        main.Show()
        main.btnExit.PerformClick()
        Assert.True(main.IsDisposed)
    End Sub

    ''' <summary>
    ''' Checks District 3 on a shown frmMain and clicks Continue with APPDATA in a new temporary
    ''' folder; returns the local file's path and the message boxes' captions.
    ''' </summary>
    Private Shared Function ContinueWithDistrict3(ByRef captions As List(Of String)) As String
        ' A random new folder means no earlier saved file exists.
        Dim appData = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(appData)
        ' Affects the whole test process, including later tests.
        Environment.SetEnvironmentVariable("APPDATA", appData)
        Dim main = MyProject.Forms.frmMain
        main.Show()
        main.opt3.Checked = True
        captions = ClickClosingMessageBoxes(main.btnContinue)
        ' Continue ends by disposing the form, on both the success and the error path.
        Assert.True(main.IsDisposed)
        Return Path.Combine(appData, "MnAppsData", kmzD3Name)
    End Function

    Private Shared ReadOnly served As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs/ftp/Geod/Google/PrideRio_Geodetic_ControlD3.kmz")

    <Fact>
    Public Sub ContinueSavesTheServedFileUnderTheLocalName()
        Dim captions As List(Of String) = Nothing
        Dim saved = ContinueWithDistrict3(captions)
        Assert.Equal(File.ReadAllBytes(served), File.ReadAllBytes(saved))
        Assert.Equal({"Google Earth not Found."}, captions)
    End Sub

    <Fact>
    Public Sub ContinueShowsTheErrorWhenTheServerLacksTheFile()
        ' Restored in Finally even if an assertion fails.
        File.Move(served, served + ".away")
        Try
            Dim captions As List(Of String) = Nothing
            Dim saved = ContinueWithDistrict3(captions)
            Assert.False(File.Exists(saved))
            ' A box with an empty caption comes before the Google Earth box.
            Assert.Equal({"", "Google Earth not Found."}, captions)
        Finally
            File.Move(served + ".away", served)
        End Try
    End Sub

    <Fact>
    Public Sub ContinueClickedAgainDuringTheDownloadIsIgnored()
        File.Move(served, served + ".away")
        Try
            ' Large enough that the download still runs when the timer first ticks.
            File.WriteAllBytes(served, New Byte(4999999) {})
            Using again As New Timer With {.Interval = 1}
                AddHandler again.Tick, Sub()
                                           ' Stops on its first tick, so exactly one second click
                                           ' happens while the first click is still running.
                                           again.Stop()
                                           MyProject.Forms.frmMain.btnContinue.PerformClick()
                                       End Sub
                again.Start()
                Dim captions As List(Of String) = Nothing
                Dim saved = ContinueWithDistrict3(captions)
                Assert.Equal(File.ReadAllBytes(served), File.ReadAllBytes(saved))
                ' Only one box appears, so the second click showed nothing.
                Assert.Equal({"Google Earth not Found."}, captions)
            End Using
        Finally
            ' The large file is removed first, because File.Move fails when the target already
            ' exists.
            File.Delete(served)
            File.Move(served + ".away", served)
        End Try
    End Sub

End Class
