''' <summary>
''' Installs, updates and removes a game version named apc inside the .minecraft folder under
''' %APPDATA%, optionally with one of two launcher executables, using setup files that sit in the
''' working directory. Form1_Load, the install, update and uninstall handlers and the Button5
''' recheck all finish with the same file checks. These put the form into one of four states: setup
''' files missing, version 1.8 asset index missing, ready to install, or ready to update, with the
''' controls enabled to match. A complete 2infa version counts as installed and is replaced by apc
''' on update. Closing the form deletes the setup files from the working directory and ends the
''' process.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' Installs apc. The version folder is created and both files are copied whatever launcher
    ''' option is chosen, then RadioButton1 or RadioButton2 picks which launcher executable is also
    ''' copied into .minecraft.
    ''' </summary>
    Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        ' DirectoryInfo only turns the %APPDATA% value into a full path; if the variable is unset,
        ' GetEnvironmentVariable returns Nothing and the constructor throws before anything is
        ' copied.
        Dim targetDir As New System.IO.DirectoryInfo(Environment.GetEnvironmentVariable("appdata"))
        ' The message is informational only: the apc files below are still installed, and neither
        ' launcher branch runs.
        If RadioButton3.Checked = True Then
            MsgBox("No launcher will be installed", vbInformation)
        End If
        ' CreateDirectory also creates .minecraft and versions when they are missing and does
        ' nothing if the folder already exists, so the copies below have a target.
        System.IO.Directory.CreateDirectory(targetDir.FullName & "\.minecraft\versions\apc")
        ' Source paths are relative, so they resolve against the process's current working
        ' directory, which is where Form1_Load looked for the setup files.
        FileCopy("apc.jar", targetDir.FullName & "\.minecraft\versions\apc\apc.jar")
        FileCopy("apc.json", targetDir.FullName & "\.minecraft\versions\apc\apc.json")
        ' If neither RadioButton1 nor RadioButton2 is checked, no launcher is copied and nothing
        ' is started.
        If RadioButton1.Checked = True Then
            FileCopy("titan.exe", targetDir.FullName & "\.minecraft\titan.exe")
            If CheckBox1.Checked = True Then
                ' Shell starts the copied launcher without waiting for it. Closing the form then
                ' raises Form1_Closing, which deletes the setup files and calls End, so the finish
                ' message and state refresh below never run on this path.
                Shell(targetDir.FullName & "\.minecraft\titan.exe")
                Me.Close()
            End If
        ElseIf RadioButton2.Checked = True Then
            FileCopy("shiginima.exe", targetDir.FullName & "\.minecraft\shiginima.exe")
            If CheckBox1.Checked = True Then
                Shell(targetDir.FullName & "\.minecraft\shiginima.exe")
                Me.Close()
            End If
        End If
        ' Reached only when no launcher was started and the form is still open.
        MsgBox("Installation finished", vbInformation)
        ' Same state refresh as Form1_Load; with the apc files just written, the form normally
        ' lands in the ready-to-update state with Button1 disabled.
        If System.IO.File.Exists("titan.exe") And System.IO.File.Exists("shiginima.exe") And System.IO.File.Exists("apc.jar") And System.IO.File.Exists("apc.json") Then
            If System.IO.File.Exists(targetDir.FullName & "\.minecraft\assets\indexes\1.8.json") Then
                Button1.Enabled = True
                Button2.Enabled = True
                Button3.Enabled = True
                Button4.Enabled = True
                RadioButton1.Enabled = True
                RadioButton2.Enabled = True
                RadioButton3.Enabled = True
                CheckBox1.Enabled = True
                If System.IO.File.Exists(targetDir.FullName & "\.minecraft\versions\apc\apc.jar") = True And System.IO.File.Exists(targetDir.FullName & "\.minecraft\versions\apc\apc.json") Then
                    Label4.Text = "Ready to update"
                    Button1.Enabled = False
                    RadioButton1.Enabled = False
                    RadioButton2.Enabled = False
                    RadioButton3.Enabled = False
                    CheckBox1.Enabled = False
                ElseIf System.IO.File.Exists(targetDir.FullName & "\.minecraft\versions\2infa\2infa.jar") = True And System.IO.File.Exists(targetDir.FullName & "\.minecraft\versions\2infa\2infa.json") Then
                    Label4.Text = "Ready to update"
                    Button1.Enabled = False
                    RadioButton1.Enabled = False
                    RadioButton2.Enabled = False
                    RadioButton3.Enabled = False
                    CheckBox1.Enabled = False
                Else
                    Label4.Text = "Ready to install"
                    Button2.Enabled = False
                    Button3.Enabled = False
                End If
            Else
                MsgBox("Install Minecraft 1.8.8 first", vbCritical)
                Label4.Text = "No MC 1.8 assets found"
                Button1.Enabled = False
                Button2.Enabled = False
                Button3.Enabled = False
                RadioButton1.Enabled = False
                RadioButton2.Enabled = False
                RadioButton3.Enabled = False
                CheckBox1.Enabled = False
            End If
        Else
            MsgBox("Binaries not found", vbCritical)
            Label4.Text = "Setup files not found"
            Button1.Enabled = False
            Button2.Enabled = False
            Button3.Enabled = False
            Button4.Enabled = False
            RadioButton1.Enabled = False
            RadioButton2.Enabled = False
            RadioButton3.Enabled = False
            CheckBox1.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Starts titan.exe from the working directory, not the copy placed in .minecraft, and returns
    ''' at once without waiting; Shell throws if the file is missing.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Shell("titan.exe")
    End Sub

    ''' <summary>
    ''' Choosing RadioButton3 clears and disables the launch-after-install box, since there is no
    ''' launcher to start. Moving from RadioButton3 to either other option raises this handler with
    ''' Checked False, which re-checks and re-enables the box. Switching between RadioButton1 and
    ''' RadioButton2 does not raise it.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton3.CheckedChanged
        If RadioButton3.Checked = True Then
            CheckBox1.Checked = False
            CheckBox1.Enabled = False
        ElseIf RadioButton3.Checked = False Then
            CheckBox1.Checked = True
            CheckBox1.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Updates by removing whichever complete version is found first, apc before 2infa, then
    ''' writing a fresh apc from the setup files. Example: with only 2infa complete, the 2infa
    ''' folder is deleted and apc is created in its place; with both complete, only apc is replaced
    ''' and 2infa stays.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim targetDir As New System.IO.DirectoryInfo(Environment.GetEnvironmentVariable("appdata"))
        If System.IO.File.Exists(targetDir.FullName & "\.minecraft\versions\apc\apc.jar") = True And System.IO.File.Exists(targetDir.FullName & "\.minecraft\versions\apc\apc.json") Then
            System.IO.File.Delete(targetDir.FullName & "\.minecraft\versions\apc\apc.jar")
            System.IO.File.Delete(targetDir.FullName & "\.minecraft\versions\apc\apc.json")
            ' The folder goes with whatever else the game left in it, such as its natives, so it
            ' can be created fresh below.
            System.IO.Directory.Delete(targetDir.FullName & "\.minecraft\versions\apc", True)
        ElseIf System.IO.File.Exists(targetDir.FullName & "\.minecraft\versions\2infa\2infa.jar") = True And System.IO.File.Exists(targetDir.FullName & "\.minecraft\versions\2infa\2infa.json") Then
            ' Reached only when apc is not complete, so this is where a 2infa install is swapped
            ' out for apc.
            System.IO.File.Delete(targetDir.FullName & "\.minecraft\versions\2infa\2infa.jar")
            System.IO.File.Delete(targetDir.FullName & "\.minecraft\versions\2infa\2infa.json")
            System.IO.Directory.Delete(targetDir.FullName & "\.minecraft\versions\2infa", True)
        End If
        ' On the 2infa path versions\apc may still be there from an earlier, partial install, so
        ' the folder is reused if it exists and the copies overwrite what it holds.
        System.IO.Directory.CreateDirectory(targetDir.FullName & "\.minecraft\versions\apc")
        System.IO.File.Copy("apc.jar", targetDir.FullName & "\.minecraft\versions\apc\apc.jar", True)
        System.IO.File.Copy("apc.json", targetDir.FullName & "\.minecraft\versions\apc\apc.json", True)
        ' Unlike Button1, the update never copies or starts a launcher, so the form stays open and
        ' refreshes its state below.
        MsgBox("Update finished", vbInformation)
        ' Same state refresh as Form1_Load; with the apc files just written, the result is
        ' normally ready to update.
        If System.IO.File.Exists("titan.exe") And System.IO.File.Exists("shiginima.exe") And System.IO.File.Exists("apc.jar") And System.IO.File.Exists("apc.json") Then
            If System.IO.File.Exists(targetDir.FullName & "\.minecraft\assets\indexes\1.8.json") Then
                Button1.Enabled = True
                Button2.Enabled = True
                Button3.Enabled = True
                Button4.Enabled = True
                RadioButton1.Enabled = True
                RadioButton2.Enabled = True
                RadioButton3.Enabled = True
                CheckBox1.Enabled = True
                If System.IO.File.Exists(targetDir.FullName & "\.minecraft\versions\apc\apc.jar") = True And System.IO.File.Exists(targetDir.FullName & "\.minecraft\versions\apc\apc.json") Then
                    Label4.Text = "Ready to update"
                    Button1.Enabled = False
                    RadioButton1.Enabled = False
                    RadioButton2.Enabled = False
                    RadioButton3.Enabled = False
                    CheckBox1.Enabled = False
                ElseIf System.IO.File.Exists(targetDir.FullName & "\.minecraft\versions\2infa\2infa.jar") = True And System.IO.File.Exists(targetDir.FullName & "\.minecraft\versions\2infa\2infa.json") Then
                    Label4.Text = "Ready to update"
                    Button1.Enabled = False
                    RadioButton1.Enabled = False
                    RadioButton2.Enabled = False
                    RadioButton3.Enabled = False
                    CheckBox1.Enabled = False
                Else
                    Label4.Text = "Ready to install"
                    Button2.Enabled = False
                    Button3.Enabled = False
                End If
            Else
                MsgBox("Install Minecraft 1.8.8 first", vbCritical)
                Label4.Text = "No MC 1.8 assets found"
                Button1.Enabled = False
                Button2.Enabled = False
                Button3.Enabled = False
                RadioButton1.Enabled = False
                RadioButton2.Enabled = False
                RadioButton3.Enabled = False
                CheckBox1.Enabled = False
            End If
        Else
            MsgBox("Binaries not found", vbCritical)
            Label4.Text = "Setup files not found"
            Button1.Enabled = False
            Button2.Enabled = False
            Button3.Enabled = False
            Button4.Enabled = False
            RadioButton1.Enabled = False
            RadioButton2.Enabled = False
            RadioButton3.Enabled = False
            CheckBox1.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Sets the initial state of the controls from what is on disk, using the same check that the
    ''' install, update, uninstall and recheck handlers repeat after their work. A change to these
    ''' rules has to be made in all five copies to keep the form's states consistent.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' VB's And evaluates all four File.Exists calls rather than stopping at the first False.
        ' All four setup files are required, including both launchers, even though an install
        ' copies at most one.
        If System.IO.File.Exists("titan.exe") And System.IO.File.Exists("shiginima.exe") And System.IO.File.Exists("apc.jar") And System.IO.File.Exists("apc.json") Then
            Dim targetDir As New System.IO.DirectoryInfo(Environment.GetEnvironmentVariable("appdata"))
            ' The presence of assets\indexes\1.8.json under .minecraft is taken as the sign that
            ' version 1.8 has been run; without it the user is told to install 1.8.8 first.
            If System.IO.File.Exists(targetDir.FullName & "\.minecraft\assets\indexes\1.8.json") Then
                ' Everything is enabled first, then the branch below switches off what the
                ' detected state does not allow.
                Button1.Enabled = True
                Button2.Enabled = True
                Button3.Enabled = True
                Button4.Enabled = True
                RadioButton1.Enabled = True
                RadioButton2.Enabled = True
                RadioButton3.Enabled = True
                CheckBox1.Enabled = True
                ' Both apc files must exist. With only apc.jar present, the check falls through to
                ' 2infa or to ready to install, and Button1 stays enabled.
                If System.IO.File.Exists(targetDir.FullName & "\.minecraft\versions\apc\apc.jar") = True And System.IO.File.Exists(targetDir.FullName & "\.minecraft\versions\apc\apc.json") Then
                    Label4.Text = "Ready to update"
                    Button1.Enabled = False
                    RadioButton1.Enabled = False
                    RadioButton2.Enabled = False
                    RadioButton3.Enabled = False
                    CheckBox1.Enabled = False
                ElseIf System.IO.File.Exists(targetDir.FullName & "\.minecraft\versions\2infa\2infa.jar") = True And System.IO.File.Exists(targetDir.FullName & "\.minecraft\versions\2infa\2infa.json") Then
                    ' A complete 2infa version also counts as installed, so update and uninstall
                    ' stay enabled and act on it when apc is incomplete.
                    Label4.Text = "Ready to update"
                    Button1.Enabled = False
                    RadioButton1.Enabled = False
                    RadioButton2.Enabled = False
                    RadioButton3.Enabled = False
                    CheckBox1.Enabled = False
                Else
                    ' Ready to install: update and uninstall are disabled, leaving Button1, the
                    ' launcher choice, the checkbox and Button4 enabled.
                    Label4.Text = "Ready to install"
                    Button2.Enabled = False
                    Button3.Enabled = False
                End If
            Else
                ' Button4 is not touched in this branch, so it keeps its previous Enabled value
                ' while every other control set here is switched off.
                MsgBox("Install Minecraft 1.8.8 first", vbCritical)
                Label4.Text = "No MC 1.8 assets found"
                Button1.Enabled = False
                Button2.Enabled = False
                Button3.Enabled = False
                RadioButton1.Enabled = False
                RadioButton2.Enabled = False
                RadioButton3.Enabled = False
                CheckBox1.Enabled = False
            End If
        Else
            ' Missing setup files switch off every control this check manages, including Button4,
            ' which runs titan.exe from the working directory. Button5 to Button7 are not changed,
            ' so the check can be repeated or the form closed.
            MsgBox("Binaries not found", vbCritical)
            Label4.Text = "Setup files not found"
            Button1.Enabled = False
            Button2.Enabled = False
            Button3.Enabled = False
            Button4.Enabled = False
            RadioButton1.Enabled = False
            RadioButton2.Enabled = False
            RadioButton3.Enabled = False
            CheckBox1.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Uninstalls only the first complete version found, apc before 2infa. Example: with both
    ''' complete, one click removes apc, and the refresh below still finds 2infa and shows ready to
    ''' update, so a second click is needed to remove 2infa. Launcher executables copied into
    ''' .minecraft are left in place.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim targetDir As New System.IO.DirectoryInfo(Environment.GetEnvironmentVariable("appdata"))
        If System.IO.File.Exists(targetDir.FullName & "\.minecraft\versions\apc\apc.jar") = True And System.IO.File.Exists(targetDir.FullName & "\.minecraft\versions\apc\apc.json") Then
            System.IO.File.Delete(targetDir.FullName & "\.minecraft\versions\apc\apc.jar")
            System.IO.File.Delete(targetDir.FullName & "\.minecraft\versions\apc\apc.json")
            System.IO.Directory.Delete(targetDir.FullName & "\.minecraft\versions\apc", True)
        ElseIf System.IO.File.Exists(targetDir.FullName & "\.minecraft\versions\2infa\2infa.jar") = True And System.IO.File.Exists(targetDir.FullName & "\.minecraft\versions\2infa\2infa.json") Then
            System.IO.File.Delete(targetDir.FullName & "\.minecraft\versions\2infa\2infa.jar")
            System.IO.File.Delete(targetDir.FullName & "\.minecraft\versions\2infa\2infa.json")
            System.IO.Directory.Delete(targetDir.FullName & "\.minecraft\versions\2infa", True)
        End If
        ' The message is shown even when neither version was complete and nothing was deleted.
        MsgBox("Uninstall finished", vbInformation)
        ' Same refresh as Form1_Load; it normally shows ready to install unless the other version
        ' is still complete.
        If System.IO.File.Exists("titan.exe") And System.IO.File.Exists("shiginima.exe") And System.IO.File.Exists("apc.jar") And System.IO.File.Exists("apc.json") Then
            If System.IO.File.Exists(targetDir.FullName & "\.minecraft\assets\indexes\1.8.json") Then
                Button1.Enabled = True
                Button2.Enabled = True
                Button3.Enabled = True
                Button4.Enabled = True
                RadioButton1.Enabled = True
                RadioButton2.Enabled = True
                RadioButton3.Enabled = True
                CheckBox1.Enabled = True
                If System.IO.File.Exists(targetDir.FullName & "\.minecraft\versions\apc\apc.jar") = True And System.IO.File.Exists(targetDir.FullName & "\.minecraft\versions\apc\apc.json") Then
                    Label4.Text = "Ready to update"
                    Button1.Enabled = False
                    RadioButton1.Enabled = False
                    RadioButton2.Enabled = False
                    RadioButton3.Enabled = False
                    CheckBox1.Enabled = False
                ElseIf System.IO.File.Exists(targetDir.FullName & "\.minecraft\versions\2infa\2infa.jar") = True And System.IO.File.Exists(targetDir.FullName & "\.minecraft\versions\2infa\2infa.json") Then
                    Label4.Text = "Ready to update"
                    Button1.Enabled = False
                    RadioButton1.Enabled = False
                    RadioButton2.Enabled = False
                    RadioButton3.Enabled = False
                    CheckBox1.Enabled = False
                Else
                    Label4.Text = "Ready to install"
                    Button2.Enabled = False
                    Button3.Enabled = False
                End If
            Else
                MsgBox("Install Minecraft 1.8.8 first", vbCritical)
                Label4.Text = "No MC 1.8 assets found"
                Button1.Enabled = False
                Button2.Enabled = False
                Button3.Enabled = False
                RadioButton1.Enabled = False
                RadioButton2.Enabled = False
                RadioButton3.Enabled = False
                CheckBox1.Enabled = False
            End If
        Else
            MsgBox("Binaries not found", vbCritical)
            Label4.Text = "Setup files not found"
            Button1.Enabled = False
            Button2.Enabled = False
            Button3.Enabled = False
            Button4.Enabled = False
            RadioButton1.Enabled = False
            RadioButton2.Enabled = False
            RadioButton3.Enabled = False
            CheckBox1.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Repeats the Form1_Load check without changing any files, so the form can be brought back to
    ''' a usable state after the setup files are restored or version 1.8 has been run. Only the
    ''' wording of the missing-files message differs.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        If System.IO.File.Exists("titan.exe") And System.IO.File.Exists("shiginima.exe") And System.IO.File.Exists("apc.jar") And System.IO.File.Exists("apc.json") Then
            Dim targetDir As New System.IO.DirectoryInfo(Environment.GetEnvironmentVariable("appdata"))
            If System.IO.File.Exists(targetDir.FullName & "\.minecraft\assets\indexes\1.8.json") Then
                Button1.Enabled = True
                Button2.Enabled = True
                Button3.Enabled = True
                Button4.Enabled = True
                RadioButton1.Enabled = True
                RadioButton2.Enabled = True
                RadioButton3.Enabled = True
                CheckBox1.Enabled = True
                If System.IO.File.Exists(targetDir.FullName & "\.minecraft\versions\apc\apc.jar") = True And System.IO.File.Exists(targetDir.FullName & "\.minecraft\versions\apc\apc.json") Then
                    Label4.Text = "Ready to update"
                    Button1.Enabled = False
                    RadioButton1.Enabled = False
                    RadioButton2.Enabled = False
                    RadioButton3.Enabled = False
                    CheckBox1.Enabled = False
                ElseIf System.IO.File.Exists(targetDir.FullName & "\.minecraft\versions\2infa\2infa.jar") = True And System.IO.File.Exists(targetDir.FullName & "\.minecraft\versions\2infa\2infa.json") Then
                    Label4.Text = "Ready to update"
                    Button1.Enabled = False
                    RadioButton1.Enabled = False
                    RadioButton2.Enabled = False
                    RadioButton3.Enabled = False
                    CheckBox1.Enabled = False
                Else
                    Label4.Text = "Ready to install"
                    Button2.Enabled = False
                    Button3.Enabled = False
                End If
            Else
                MsgBox("Install Minecraft 1.8.8 first", vbCritical)
                Label4.Text = "No MC 1.8 assets found"
                Button1.Enabled = False
                Button2.Enabled = False
                Button3.Enabled = False
                RadioButton1.Enabled = False
                RadioButton2.Enabled = False
                RadioButton3.Enabled = False
                CheckBox1.Enabled = False
            End If
        Else
            MsgBox("Binaries not found. Re-extract it", vbCritical)
            Label4.Text = "Setup files not found"
            Button1.Enabled = False
            Button2.Enabled = False
            Button3.Enabled = False
            Button4.Enabled = False
            RadioButton1.Enabled = False
            RadioButton2.Enabled = False
            RadioButton3.Enabled = False
            CheckBox1.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Closing raises Form1_Closing, so this also deletes the setup files and ends the process.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Me.Close()
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        ' Uses Form2's VB default instance, so while that window is open, repeated clicks show the
        ' same one rather than opening new ones.
        Form2.Show()
    End Sub

    ''' <summary>
    ''' Deletes the four setup files from the working directory on every close, including the close
    ''' after Button1 starts a launcher; File.Delete does not throw for a file that is already gone.
    ''' End then stops the whole process at once, so other open forms such as Form2 close with it
    ''' and no later code in the handler that called Close runs.
    ''' </summary>
    Private Sub Form1_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        System.IO.File.Delete("apc.jar")
        System.IO.File.Delete("apc.json")
        System.IO.File.Delete("shiginima.exe")
        System.IO.File.Delete("titan.exe")
        End
    End Sub
End Class
