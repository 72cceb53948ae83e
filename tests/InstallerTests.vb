Imports DorlaNia

''' <summary>One test a job of the installer, each through the real Form1 (and Form2) in a scratch folder.</summary>
Public Class InstallerTests
    Implements IDisposable
    Const ReadyToInstall = "Button1 Button4 Button5 Button6 Button7 CheckBox1 RadioButton1 RadioButton2 RadioButton3"
    Const ReadyToUpdate = "Button2 Button3 Button4 Button5 Button6 Button7"

    ''' <summary>Shows a new Form1 (its Load runs the status check) and returns the messages it showed.</summary>
    Private Shared Function Show(form As Form1) As List(Of String)
        ' Scratch.Messages runs a 100 ms timer that closes each message box as it appears, so the
        ' modal boxes Load may show don't block Show; the list is empty when Load shows none.
        Return Scratch.Messages(Sub() form.Show())
    End Function

    ''' <summary>Lets the X windows of the disposed forms go, so that a child installer's are the only ones.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' xUnit disposes the test class after each test, so pending window messages are pumped
        ' here before the next test creates its forms.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Each row gives: setup files laid, 1.8 assets laid, a version folder already installed, the
    ''' message expected on start (Nothing means none), the status label, and the enabled buttons
    ''' and options. For example, a row with no setup files expects "Binaries not found" and only
    ''' Button5, Button6 and Button7 enabled.
    ''' </summary>
    <Theory>
    <InlineData(False, True, Nothing, "Binaries not found", "Setup files not found", "Button5 Button6 Button7")>
    <InlineData(True, False, Nothing, "Install Minecraft 1.8.8 first", "No MC 1.8 assets found", "Button4 Button5 Button6 Button7")>
    <InlineData(True, True, Nothing, Nothing, "Ready to install", ReadyToInstall)>
    <InlineData(True, True, "apc", Nothing, "Ready to update", ReadyToUpdate)>
    <InlineData(True, True, "2infa", Nothing, "Ready to update", ReadyToUpdate)>
    Sub StatusCheckOnStart(setupFiles As Boolean, assets As Boolean, installed As String, message As String, status As String, enabled As String)
        Dim scratch As New Scratch(setupFiles, assets)
        If installed IsNot Nothing Then scratch.Installed(installed)
        Using form As New Form1()
            ' The expected array is compared element by element with the returned list, so an
            ' empty array asserts that no box was shown.
            Assert.Equal(If(message Is Nothing, {}, {message}), Show(form))
            Assert.Equal(status, form.Controls("Label4").Text)
            ' Scratch.Enabled joins the control names sorted, so the expected strings, including
            ' the constants above, are written in that sorted order.
            Assert.Equal(enabled, Scratch.Enabled(form))
        End Using
    End Sub

    ''' <summary>
    ''' The fourth row leaves a stale apc.json in versions\apc; AssertApcInstalled then proves the
    ''' install overwrote it with the setup file's content.
    ''' </summary>
    <Theory>
    <InlineData("RadioButton1", "titan.exe")>
    <InlineData("RadioButton2", "shiginima.exe")>
    <InlineData("RadioButton3", Nothing)>
    <InlineData("RadioButton1", "titan.exe", "apc.json")>
    Sub InstallWithEachLauncherOption(choice As String, launcher As String, Optional leftOver As String = Nothing)
        Dim scratch As New Scratch()
        If leftOver IsNot Nothing Then scratch.LeftInApc(leftOver)
        Using form As New Form1()
            Show(form)
            DirectCast(form.Controls(choice), RadioButton).Checked = True
            ' Unchecking the launch box keeps the installed launcher from starting, which is why
            ' no launcher log may appear.
            DirectCast(form.Controls("CheckBox1"), CheckBox).Checked = False
            ' Choosing no launcher adds one extra box before the finish message.
            Dim expected = If(launcher Is Nothing, {"No launcher will be installed", "Installation finished"}, {"Installation finished"})
            Assert.Equal(expected, Scratch.Click(form, "Button1"))
            Assert.Equal("Ready to update", form.Controls("Label4").Text)
            Assert.Equal(ReadyToUpdate, Scratch.Enabled(form))
        End Using
        scratch.AssertApcInstalled()
        ' Exactly the chosen launcher's exe, and nothing else, must have been copied into
        ' .minecraft.
        Dim launchers = Directory.GetFiles(scratch.Minecraft, "*.exe").Select(Function(p) Path.GetFileName(p))
        Assert.Equal(If(launcher Is Nothing, {}, {launcher}), launchers)
        Assert.False(File.Exists(scratch.LauncherLog))
    End Sub

    <Fact>
    Sub InstallThenLaunchEndsTheInstaller()
        Dim scratch As New Scratch()
        ' Clicking install ends the installer's process, so it runs as a child and is clicked
        ' through xdotool rather than in this process.
        scratch.RunInstallerAndClick("Install Priraria")
        scratch.AssertApcInstalled()
        Dim started = Path.Combine(scratch.Minecraft, "titan.exe")
        Assert.Equal({"titan.exe started from " & started}, File.ReadAllLines(scratch.LauncherLog))
        ' The setup files are gone from the working folder after the install.
        Assert.Empty(Directory.GetFiles(scratch.Work))
    End Sub

    <Fact>
    Sub UpdateReplacesApcAndTurns2infaIntoApc()
        For Each version In {"apc", "2infa"}
            ' A new Scratch for each version gives each pass its own folders, working directory
            ' and appdata.
            Dim scratch As New Scratch()
            Dim old = scratch.Installed(version)
            If version = "2infa" Then scratch.LeftInApc("apc.json")
            Using form As New Form1()
                Show(form)
                Assert.Equal({"Update finished"}, Scratch.Click(form, "Button2"))
                Assert.Equal("Ready to update", form.Controls("Label4").Text)
            End Using
            ' The apc folder is replaced in place and so still exists, while the 2infa folder is
            ' removed.
            Assert.Equal(version = "apc", Directory.Exists(old))
            scratch.AssertApcInstalled()
        Next
    End Sub

    <Fact>
    Sub UninstallRemovesOneInstallAClick()
        Dim scratch As New Scratch()
        Dim apc = scratch.Installed("apc")
        Using form As New Form1()
            Show(form)
            Assert.Equal({"Uninstall finished"}, Scratch.Click(form, "Button3"))
            Assert.Equal("Ready to install", form.Controls("Label4").Text)
            Assert.Equal(ReadyToInstall, Scratch.Enabled(form))
        End Using
        Assert.False(Directory.Exists(apc))

        ' With both versions installed, one click removes only apc, and 2infa keeps the status at
        ' "Ready to update".
        Dim both As New Scratch()
        apc = both.Installed("apc")
        Dim old = both.Installed("2infa")
        Using form As New Form1()
            Show(form)
            Scratch.Click(form, "Button3")
            Assert.Equal("Ready to update", form.Controls("Label4").Text)
        End Using
        Assert.False(Directory.Exists(apc))
        Assert.True(Directory.Exists(old))
    End Sub

    <Fact>
    Sub TemporaryLauncherRunsFromTheWorkingFolder()
        Dim scratch As New Scratch()
        Using form As New Form1()
            Show(form)
            ' The temporary launcher shows no box; it is started and runs on its own, so its log
            ' is awaited below.
            Assert.Empty(Scratch.Click(form, "Button4"))
        End Using
        Dim waited = Stopwatch.StartNew()
        ' Polls every 100 ms for up to 20 s; if the log never appears, ReadAllLines throws and the
        ' test fails.
        While Not File.Exists(scratch.LauncherLog) AndAlso waited.ElapsedMilliseconds < 20000
            Threading.Thread.Sleep(100)
        End While
        Assert.Equal({"titan.exe started from " & Path.Combine(scratch.Work, "titan.exe")}, File.ReadAllLines(scratch.LauncherLog))
        ' The launcher ran from the working folder and was not copied into .minecraft.
        Assert.False(File.Exists(Path.Combine(scratch.Minecraft, "titan.exe")))
    End Sub

    <Fact>
    Sub NoLauncherClearsAndLocksTheLaunchBox()
        Dim scratch As New Scratch()
        Using form As New Form1()
            Show(form)
            Dim launch = DirectCast(form.Controls("CheckBox1"), CheckBox)
            ' Choosing no launcher clears and disables the launch box; choosing a launcher again
            ' checks and enables it.
            DirectCast(form.Controls("RadioButton3"), RadioButton).Checked = True
            Assert.False(launch.Checked)
            Assert.False(launch.Enabled)
            DirectCast(form.Controls("RadioButton2"), RadioButton).Checked = True
            Assert.True(launch.Checked)
            Assert.True(launch.Enabled)
        End Using
    End Sub

    <Fact>
    Sub RefreshPicksUpWhatChangedOnDisk()
        Dim scratch As New Scratch(setupFiles:=False, assets:=False)
        Using form As New Form1()
            Show(form)
            ' Button5 rechecks the disk. Here setup files are laid but assets are missing, then
            ' assets are added, and finally a binary is removed.
            scratch.LaySetupFiles()
            Assert.Equal({"Install Minecraft 1.8.8 first"}, Scratch.Click(form, "Button5"))
            Assert.Equal("No MC 1.8 assets found", form.Controls("Label4").Text)
            scratch.LayAssets()
            Assert.Empty(Scratch.Click(form, "Button5"))
            Assert.Equal("Ready to install", form.Controls("Label4").Text)
            Assert.Equal(ReadyToInstall, Scratch.Enabled(form))
            ' A relative path works because Scratch set the working directory to Work.
            File.Delete("shiginima.exe")
            Assert.Equal({"Binaries not found. Re-extract it"}, Scratch.Click(form, "Button5"))
            Assert.Equal("Setup files not found", form.Controls("Label4").Text)
        End Using
    End Sub

    <Fact>
    Sub ExitDeletesTheSetupFilesAndEnds()
        Dim scratch As New Scratch()
        scratch.RunInstallerAndClick("Exit")
        ' Exit must leave the working folder empty and start no launcher.
        Assert.Empty(Directory.GetFiles(scratch.Work))
        Assert.False(File.Exists(scratch.LauncherLog))
    End Sub

    <Fact>
    Sub InfoOpensTheInfoDialogAndOkClosesIt()
        Dim scratch As New Scratch()
        Using form As New Form1()
            Show(form)
            Scratch.Click(form, "Button7")
            ' Single fails unless exactly one info dialog is open.
            Dim info = Application.OpenForms.OfType(Of Form2).Single()
            Assert.Contains("Version 0.2 Alpha", info.Controls("Label2").Text)
            Scratch.Click(info, "Button1")
            Assert.Empty(Application.OpenForms.OfType(Of Form2))
        End Using
    End Sub
End Class
