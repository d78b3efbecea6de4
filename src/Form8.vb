' Lifts Windows policy restrictions by deleting policy values from both the current-user and
' local-machine hives, with one button per restriction and one button for all of them. Each
' removal follows the same pattern: open the policy key read-only, check that the value exists,
' then reopen the key writable and delete the value. Other picture boxes close this form, open the
' default browser, or end the whole program after a confirmation. The form's system-menu close
' command is swallowed in WndProc, so the picture-box handlers are the way out.
Imports Microsoft.Win32
Public Class Form8

    ''' <summary>
    ''' Intercepts window messages so the system Close command (title-bar X, Alt+F4, system menu) is
    ''' dropped before the base class can act on it; every other message goes through unchanged.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)
        ' &H112 is WM_SYSCOMMAND and &HF060 is SC_CLOSE; only that exact pair is ignored, so
        ' minimize and move still work.
        If m.Msg = &H112 And m.WParam.ToInt32() = &HF060 Then
            Exit Sub
        End If
        MyBase.WndProc(m)
    End Sub

    ''' <summary>
    ''' Removes DisableRegistryTools from the System policy key, first under HKCU and then under
    ''' HKLM; either hive may lack the key or the value, and that hive is then skipped.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim regkey As RegistryKey
        Dim regkey9 As RegistryKey
        regkey = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\System", False)
        ' The empty Then branch is the skip case: a Nothing key (subkey absent) or a Nothing value
        ' means there is nothing to delete, and this guard also keeps DeleteValue from throwing on
        ' a missing value.
        If regkey Is Nothing OrElse regkey.GetValue("DisableRegistryTools") Is Nothing Then
        Else
            Dim regkey2 As RegistryKey
            ' The first open was read-only, so a second, writable handle is needed for
            ' DeleteValue.
            regkey2 = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\System", True)
            regkey2.DeleteValue("DisableRegistryTools")
        End If
        ' Opening an HKLM key for writing throws without administrative rights, so in that case
        ' the HKLM value stays and the success message below is not shown.
        regkey9 = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\System", False)
        If regkey9 Is Nothing OrElse regkey9.GetValue("DisableRegistryTools") Is Nothing Then
        Else
            Dim regkey8 As RegistryKey
            regkey8 = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\System", True)
            regkey8.DeleteValue("DisableRegistryTools")
        End If
        ' Reached only if neither hive's step threw, whether or not anything was actually deleted.
        MsgBox("Registry editor successfully enabled.", MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Same two-hive removal as Button1, applied to NoFolderOptions under the Explorer policy key,
    ''' followed by one extra write outside the policy branch.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim regkey As RegistryKey
        Dim regkey7 As RegistryKey
        regkey = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", False)
        If regkey Is Nothing OrElse regkey.GetValue("NoFolderOptions") Is Nothing Then
        Else
            Dim regkey2 As RegistryKey
            regkey2 = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", True)
            regkey2.DeleteValue("NoFolderOptions")
        End If
        regkey7 = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", False)
        If regkey7 Is Nothing OrElse regkey7.GetValue("NoFolderOptions") Is Nothing Then
        Else
            Dim regkey8 As RegistryKey
            regkey8 = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", True)
            regkey8.DeleteValue("NoFolderOptions")
        End If
        ' Registry.SetValue creates the Folder\Hidden key path if it is absent and overwrites any
        ' existing Type with the string Group. This runs unconditionally, even when neither policy
        ' value existed.
        Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\Explorer\Advanced\Folder\Hidden", "Type", "Group", RegistryValueKind.String)
        MsgBox("Folder options successfully enabled." & vbCr & "It's Recommended that you Restart your system.", MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Same two-hive removal pattern, applied to DisableTaskMgr under the System policy key.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim regkey As RegistryKey
        Dim regkey4 As RegistryKey
        regkey = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\System", False)
        If regkey Is Nothing OrElse regkey.GetValue("DisableTaskMgr") Is Nothing Then
        Else
            Dim regkey2 As RegistryKey
            regkey2 = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\System", True)
            regkey2.DeleteValue("DisableTaskMgr")
        End If
        regkey4 = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\System", False)
        If regkey4 Is Nothing OrElse regkey4.GetValue("DisableTaskMgr") Is Nothing Then
        Else
            Dim regkey5 As RegistryKey
            regkey5 = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\System", True)
            regkey5.DeleteValue("DisableTaskMgr")
        End If
        MsgBox("Task Manager successfully enabled.", MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Same two-hive removal pattern, applied to NoViewContextMenu under the Explorer policy key.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim regkey As RegistryKey
        Dim regkey2 As RegistryKey
        regkey = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", False)
        If regkey Is Nothing OrElse regkey.GetValue("NoViewContextMenu") Is Nothing Then
        Else
            Dim regkey3 As RegistryKey
            regkey3 = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", True)
            regkey3.DeleteValue("NoViewContextMenu")
        End If
        regkey2 = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", False)
        If regkey2 Is Nothing OrElse regkey2.GetValue("NoViewContextMenu") Is Nothing Then
        Else
            Dim regkey7 As RegistryKey
            regkey7 = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", True)
            regkey7.DeleteValue("NoViewContextMenu")
        End If
        MsgBox("Right Click successfully enabled on Desktop.", MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Closes only this form, unlike PictureBox8, which ends the whole process.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Close()
    End Sub

    Private Sub PictureBox8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        Dim chk As String
        ' MsgBox returns a MsgBoxResult, which is converted to a string here and converted back
        ' for the comparison with vbYes below.
        chk = MsgBox("Are you sure want to Exit XP Multi-Tool?", MsgBoxStyle.YesNo)
        If chk = vbYes Then
            ' Opens the address in the default browser before End runs. End stops the process at
            ' once, so no form closing events run after it.
            System.Diagnostics.Process.Start("http://www.homepage.example")
            End
        End If
    End Sub

    ''' <summary>
    ''' Same browser launch as PictureBox6, with no confirmation and without closing anything.
    ''' </summary>
    Private Sub PictureBox5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        System.Diagnostics.Process.Start("http://www.homepage.example")
    End Sub

    Private Sub PictureBox6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        System.Diagnostics.Process.Start("http://www.homepage.example")
    End Sub

    ''' <summary>
    ''' Runs the four single-restriction removals in order: registry tools, folder options
    ''' (including the Hidden Type write), Task Manager, then the desktop context menu. The steps
    ''' run in sequence, so an exception in an early step, such as a denied HKLM write, leaves the
    ''' later restrictions untouched.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim regkey As RegistryKey
        Dim regkey3 As RegistryKey
        regkey = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\System", False)
        If regkey Is Nothing OrElse regkey.GetValue("DisableRegistryTools") Is Nothing Then
        Else
            Dim regkey2 As RegistryKey
            regkey2 = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\System", True)
            regkey2.DeleteValue("DisableRegistryTools")
        End If
        regkey3 = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\System", False)
        If regkey3 Is Nothing OrElse regkey3.GetValue("DisableRegistryTools") Is Nothing Then
        Else
            Dim regkey4 As RegistryKey
            regkey4 = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\System", True)
            regkey4.DeleteValue("DisableRegistryTools")
        End If
        Dim regkey5 As RegistryKey
        Dim regkey6 As RegistryKey
        regkey5 = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", False)
        If regkey5 Is Nothing OrElse regkey5.GetValue("NoFolderOptions") Is Nothing Then
        Else
            Dim regkey7 As RegistryKey
            regkey7 = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", True)
            regkey7.DeleteValue("NoFolderOptions")
        End If
        regkey6 = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", False)
        If regkey6 Is Nothing OrElse regkey6.GetValue("NoFolderOptions") Is Nothing Then
        Else
            Dim regkey8 As RegistryKey
            regkey8 = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", True)
            regkey8.DeleteValue("NoFolderOptions")
        End If
        ' The same unconditional Type = Group write as in Button2, placed between the
        ' folder-options removal and the Task Manager removal.
        Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\Explorer\Advanced\Folder\Hidden", "Type", "Group", RegistryValueKind.String)
        Dim regkey12 As RegistryKey
        ' Reopens the System policy key instead of reusing the regkey handle, because this step is
        ' copied unchanged from Button3.
        regkey12 = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\System", False)
        If regkey12 Is Nothing OrElse regkey12.GetValue("DisableTaskMgr") Is Nothing Then
        Else
            Dim regkey9 As RegistryKey
            regkey9 = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\System", True)
            regkey9.DeleteValue("DisableTaskMgr")
        End If
        Dim regkey10 As RegistryKey
        regkey10 = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\System", False)
        If regkey10 Is Nothing OrElse regkey10.GetValue("DisableTaskMgr") Is Nothing Then
        Else
            Dim regkey11 As RegistryKey
            regkey11 = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\System", True)
            regkey11.DeleteValue("DisableTaskMgr")
        End If
        Dim regkey13 As RegistryKey
        Dim regkey14 As RegistryKey
        regkey13 = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", False)
        If regkey13 Is Nothing OrElse regkey13.GetValue("NoViewContextMenu") Is Nothing Then
        Else
            Dim regkey2 As RegistryKey
            regkey2 = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", True)
            regkey2.DeleteValue("NoViewContextMenu")
        End If
        regkey14 = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", False)
        If regkey14 Is Nothing OrElse regkey14.GetValue("NoViewContextMenu") Is Nothing Then
        Else
            Dim regkey9 As RegistryKey
            regkey9 = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", True)
            regkey9.DeleteValue("NoViewContextMenu")
        End If
        ' One combined message replaces the four per-button messages, and it repeats Button2's
        ' restart advice.
        MsgBox("All retrictions successfully lifted." & vbCr & "It's Recommended that you Restart your system.", MsgBoxStyle.Information)
    End Sub

End Class
