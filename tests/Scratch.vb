Imports System.Reflection

' The working folder and appdata are process-wide, so no two tests may run at once.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Lays a scratch working folder and a scratch appdata for one test, and reads what the
''' installer shows: message boxes, the status label and the enabled controls.
''' </summary>
Public Class Scratch
    Public ReadOnly Work As String
    Public ReadOnly Minecraft As String

    Public Shared ReadOnly Stubs As String = Path.GetFullPath(Path.Combine(AppContext.BaseDirectory, "..", "..", "..", "..", "stubs"))
    Public Shared ReadOnly SetupFiles As String() = {"apc.jar", "apc.json", "titan.exe", "shiginima.exe"}

    Public Sub New(Optional setupFiles As Boolean = True, Optional assets As Boolean = True)
        Dim root = Path.Combine(Path.GetTempPath(), "dorlania-" & Path.GetRandomFileName())
        Work = Directory.CreateDirectory(Path.Combine(root, "work")).FullName
        Minecraft = Directory.CreateDirectory(Path.Combine(root, "appdata", ".minecraft")).FullName
        If setupFiles Then LaySetupFiles()
        If assets Then LayAssets()
        Environment.CurrentDirectory = Work
        Environment.SetEnvironmentVariable("appdata", Path.GetDirectoryName(Minecraft))
    End Sub

    Public Sub LaySetupFiles()
        For Each name In SetupFiles
            File.Copy(Path.Combine(Stubs, name), Path.Combine(Work, name))
        Next
    End Sub

    Public Sub LayAssets()
        Dim indexes = Directory.CreateDirectory(Path.Combine(Minecraft, "assets", "indexes")).FullName
        File.Copy(Path.Combine(Stubs, "appdata", ".minecraft", "assets", "indexes", "1.8.json"), Path.Combine(indexes, "1.8.json"))
    End Sub

    ''' <summary>Writes a version's jar and json as an earlier install left them, with the natives the game lays there.</summary>
    Public Function Installed(version As String) As String
        Dim folder = Directory.CreateDirectory(Path.Combine(Minecraft, "versions", version)).FullName
        File.WriteAllText(Path.Combine(Directory.CreateDirectory(Path.Combine(folder, version & "-natives")).FullName, "lwjgl.so"), "")
        File.WriteAllText(Path.Combine(folder, version & ".jar"), "old")
        File.WriteAllText(Path.Combine(folder, version & ".json"), "old")
        Return folder
    End Function

    ''' <summary>Writes one file into versions\apc as a partial earlier install left it.</summary>
    Public Sub LeftInApc(name As String)
        File.WriteAllText(Path.Combine(Directory.CreateDirectory(Path.Combine(Minecraft, "versions", "apc")).FullName, name), "old")
    End Sub

    ''' <summary>Asserts that versions\apc holds the mod's two files as the setup files carry them.</summary>
    Public Sub AssertApcInstalled()
        For Each name In {"apc.jar", "apc.json"}
            Assert.Equal(File.ReadAllText(Path.Combine(Stubs, name)), File.ReadAllText(Path.Combine(Minecraft, "versions", "apc", name)))
        Next
    End Sub

    Public ReadOnly Property LauncherLog As String
        Get
            Return Path.Combine(Path.GetDirectoryName(Minecraft), "launchers.log")
        End Get
    End Property

    ''' <summary>Runs the action and returns the text of each message box it opened, closing each.</summary>
    Public Shared Function Messages(action As Action) As List(Of String)
        Dim texts As New List(Of String)
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick,
                Sub()
                    For Each box In Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
                        texts.Add(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
                        box.Close()
                    Next
                End Sub
            timer.Start()
            action()
        End Using
        Return texts
    End Function

    Public Shared Function Click(form As Form, button As String) As List(Of String)
        Return Messages(Sub() DirectCast(form.Controls(button), Button).PerformClick())
    End Function

    ''' <summary>The names of the enabled buttons and launcher options, sorted.</summary>
    Public Shared Function Enabled(form As Form) As String
        Return String.Join(" ", form.Controls.Cast(Of Control).Where(Function(c) c.Enabled AndAlso TypeOf c Is ButtonBase).Select(Function(c) c.Name).OrderBy(Function(n) n))
    End Function

    ''' <summary>
    ''' Runs the built installer in a child process (closing Form1 ends its process), clicks the
    ''' control whose text is given once its window is there, and waits for the installer to end.
    ''' </summary>
    Public Sub RunInstallerAndClick(text As String)
        Dim info As New ProcessStartInfo("mono", """" & Path.Combine(AppContext.BaseDirectory, "DorlaNia.exe") & """") With {.UseShellExecute = False, .WorkingDirectory = Work}
        info.EnvironmentVariables("appdata") = Path.GetDirectoryName(Minecraft)
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        Dim click As New ProcessStartInfo("xdotool", $"search --sync --onlyvisible --name ""^{text}$"" mousemove --window %1 10 10 click 1") With {.UseShellExecute = False}
        Using installer = Process.Start(info), xdotool = Process.Start(click)
            Assert.True(xdotool.WaitForExit(60000), "no window named " & text)
            Assert.True(installer.WaitForExit(60000), "the installer did not end")
        End Using
    End Sub
End Class
