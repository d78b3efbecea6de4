' Provides a window that deletes autorun.inf from the root of every ready drive from C to Z, then
' writes registry entries for the Drive class to C:\hart.reg and hands that file to the shell to
' open. DExists, a late-bound FileSystemObject check, decides drive by drive whether Button3
' touches a letter at all. Process.Start returns without waiting, so C:\hart.reg stays on disk
' after Button3 finishes. That file path is the only state the handlers share: Button2 and Button4
' look for it and delete it before closing the window or ending the program. WndProc swallows the
' window's close command, so those buttons are the ways to leave.
Imports System.IO
Imports System.Diagnostics

''' <summary>
''' Me.Close and End don't go through WM_SYSCOMMAND, so the close block in WndProc doesn't stop
''' Button2 or the Yes answer in Button4 from closing the window.
''' </summary>
Public Class Form3
    ''' <summary>
    ''' Filters window messages before the base Form sees them, so the title-bar close button, the
    ''' system menu's Close and Alt+F4 have no effect on this window.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)

        ' &H112 is the Win32 WM_SYSCOMMAND message and &HF060 its SC_CLOSE command. For example,
        ' clicking the title-bar X arrives with Msg = &H112 and WParam = &HF060, both tests are
        ' true, and Exit Sub returns before the base handler can start the close. Minimize, move
        ' and other system commands carry a different WParam, so they fall through.
        If m.Msg = &H112 And m.WParam.ToInt32() = &HF060 Then
            Exit Sub
        End If

        ' Every message not swallowed above goes to the base Form. Without this call the window
        ' could not paint, resize or respond to input.
        MyBase.WndProc(m)
    End Sub

    ''' <summary>
    ''' Returns a boxed Integer: 0 when the drive letter doesn't exist, 1 when it exists but isn't
    ''' ready, and 2 when it is ready. DriveLetter is bare, such as "c". Callers compare
    ''' the result with = 2 through late binding.
    ''' </summary>
    Function DExists(ByVal DriveLetter As String) As Object
        ' Declaring these as Object makes every member call below resolve at run time through late
        ' binding, which only compiles with Option Strict Off.
        Dim Fso As Object, Drive As Object
        Dim lStatus As Object
        ' A new FileSystemObject is created on every call, so one click of Button3 creates 24 of
        ' them, one for each letter from c to z.
        Fso = CreateObject("Scripting.FileSystemObject")
        ' Testing existence first matters: GetDrive raises an error for a letter that has no
        ' drive, so a missing letter goes straight to status 0 without calling it.
        If Fso.driveexists(DriveLetter) = True Then
            Drive = Fso.getdrive(DriveLetter)
            lStatus = 1
            ' IsReady is False for a drive that exists but has nothing readable in it, such as an
            ' empty card-reader slot or optical drive. That drive gets status 1, so Button3 skips
            ' it and never runs Dir against it.
            If Drive.isready = True Then
                lStatus = 2
            End If
        Else
            lStatus = 0
        End If
        Return lStatus
    End Function
    ''' <summary>
    ''' Works in a fixed order: first it checks each of the 24 letters and removes its autorun.inf,
    ''' then it writes the registry file, and last it launches that file. The handler returns while
    ''' whatever opened the file may still be running.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Only status 2 lets a letter through. Statuses 0 and 1 skip it silently, so a drive
        ' inserted after the click needs another click.
        If DExists("c") = 2 Then
            ' Dir with System also returns files that carry no attributes, and the ElseIf repeats
            ' the lookup with Hidden and System, as Dir skips a file that carries an attribute it
            ' wasn't given. The file is deleted at most once per drive. Each letter below repeats
            ' this same block, so any change must be made to all of them.
            If Dir("C:\autorun.inf", FileAttribute.System) <> ("") Then
                ' DeletePermanently bypasses the Recycle Bin, so the file can't be restored from
                ' there. OnlyErrorDialogs shows the shell's dialog only when the deletion fails.
                My.Computer.FileSystem.DeleteFile("C:\autorun.inf", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
            ElseIf Dir("C:\autorun.inf", FileAttribute.Hidden Or FileAttribute.System) <> ("") Then
                ' This branch runs only when the first Dir call returned "" but the file exists
                ' with the Hidden attribute set.
                My.Computer.FileSystem.DeleteFile("C:\autorun.inf", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
            End If
        End If

        ' Each letter is checked independently. A missing or not-ready D: doesn't stop the checks
        ' for E: onward.
        If DExists("d") = 2 Then
            If Dir("D:\autorun.inf", FileAttribute.System) <> ("") Then
                My.Computer.FileSystem.DeleteFile("D:\autorun.inf", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
            ElseIf Dir("D:\autorun.inf", FileAttribute.Hidden Or FileAttribute.System) <> ("") Then
                My.Computer.FileSystem.DeleteFile("D:\autorun.inf", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
            End If
        End If


        If DExists("e") = 2 Then
            If Dir("E:\autorun.inf", FileAttribute.System) <> ("") Then
                My.Computer.FileSystem.DeleteFile("E:\autorun.inf", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
            ElseIf Dir("E:\autorun.inf", FileAttribute.Hidden Or FileAttribute.System) <> ("") Then
                My.Computer.FileSystem.DeleteFile("E:\autorun.inf", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
            End If
        End If


        If DExists("f") = 2 Then
            If Dir("F:\autorun.inf", FileAttribute.System) <> ("") Then
                My.Computer.FileSystem.DeleteFile("F:\autorun.inf", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
            ElseIf Dir("F:\autorun.inf", FileAttribute.Hidden Or FileAttribute.System) <> ("") Then
                My.Computer.FileSystem.DeleteFile("F:\autorun.inf", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
            End If
        End If

        If DExists("g") = 2 Then
            If Dir("G:\autorun.inf", FileAttribute.System) <> ("") Then
                My.Computer.FileSystem.DeleteFile("G:\autorun.inf", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
            ElseIf Dir("G:\autorun.inf", FileAttribute.Hidden Or FileAttribute.System) <> ("") Then
                My.Computer.FileSystem.DeleteFile("G:\autorun.inf", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
            End If
        End If
        If DExists("h") = 2 Then
            If Dir("H:\autorun.inf", FileAttribute.System) <> ("") Then
                My.Computer.FileSystem.DeleteFile("H:\autorun.inf", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
            ElseIf Dir("H:\autorun.inf", FileAttribute.Hidden Or FileAttribute.System) <> ("") Then
                My.Computer.FileSystem.DeleteFile("H:\autorun.inf", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
            End If
        End If

        If DExists("i") = 2 Then
            If Dir("I:\autorun.inf", FileAttribute.System) <> ("") Then
                My.Computer.FileSystem.DeleteFile("I:\autorun.inf", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
            ElseIf Dir("I:\autorun.inf", FileAttribute.Hidden Or FileAttribute.System) <> ("") Then
                My.Computer.FileSystem.DeleteFile("I:\autorun.inf", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
            End If
        End If


        If DExists("j") = 2 Then
            If Dir("J:\autorun.inf", FileAttribute.System) <> ("") Then
                My.Computer.FileSystem.DeleteFile("J:\autorun.inf", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
            ElseIf Dir("J:\autorun.inf", FileAttribute.Hidden Or FileAttribute.System) <> ("") Then
                My.Computer.FileSystem.DeleteFile("J:\autorun.inf", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
            End If
        End If


        ' The calls and results are the same for every letter; only the drive letter changes.
        If DExists("k") = 2 Then
            If Dir("K:\autorun.inf", FileAttribute.System) <> ("") Then
                My.Computer.FileSystem.DeleteFile("K:\autorun.inf", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
            ElseIf Dir("K:\autorun.inf", FileAttribute.Hidden Or FileAttribute.System) <> ("") Then
                My.Computer.FileSystem.DeleteFile("K:\autorun.inf", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
            End If
        End If


        If DExists("l") = 2 Then
            If Dir("L:\autorun.inf", FileAttribute.System) <> ("") Then
                My.Computer.FileSystem.DeleteFile("L:\autorun.inf", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
            ElseIf Dir("L:\autorun.inf", FileAttribute.Hidden Or FileAttribute.System) <> ("") Then
                My.Computer.FileSystem.DeleteFile("L:\autorun.inf", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
            End If
        End If


        If DExists("m") = 2 Then
            If Dir("M:\autorun.inf", FileAttribute.System) <> ("") Then
                My.Computer.FileSystem.DeleteFile("M:\autorun.inf", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
            ElseIf Dir("M:\autorun.inf", FileAttribute.Hidden Or FileAttribute.System) <> ("") Then
                My.Computer.FileSystem.DeleteFile("M:\autorun.inf", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
            End If
        End If

        If DExists("n") = 2 Then
            If Dir("N:\autorun.inf", FileAttribute.System) <> ("") Then
                My.Computer.FileSystem.DeleteFile("N:\autorun.inf", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
            ElseIf Dir("N:\autorun.inf", FileAttribute.Hidden Or FileAttribute.System) <> ("") Then
                My.Computer.FileSystem.DeleteFile("N:\autorun.inf", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
            End If
        End If

        If DExists("o") = 2 Then
            If Dir("O:\autorun.inf", FileAttribute.System) <> ("") Then
                My.Computer.FileSystem.DeleteFile("O:\autorun.inf", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
            ElseIf Dir("O:\autorun.inf", FileAttribute.Hidden Or FileAttribute.System) <> ("") Then
                My.Computer.FileSystem.DeleteFile("O:\autorun.inf", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
            End If
        End If

        If DExists("p") = 2 Then
            If Dir("P:\autorun.inf", FileAttribute.System) <> ("") Then
                My.Computer.FileSystem.DeleteFile("P:\autorun.inf", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
            ElseIf Dir("P:\autorun.inf", FileAttribute.Hidden Or FileAttribute.System) <> ("") Then
                My.Computer.FileSystem.DeleteFile("P:\autorun.inf", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
            End If
        End If

        ' Drive letters that are often mapped network shares are checked too. DExists reports them
        ' as ready only when the share is reachable at that moment.
        If DExists("q") = 2 Then
            If Dir("Q:\autorun.inf", FileAttribute.System) <> ("") Then
                My.Computer.FileSystem.DeleteFile("Q:\autorun.inf", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
            ElseIf Dir("Q:\autorun.inf", FileAttribute.Hidden Or FileAttribute.System) <> ("") Then
                My.Computer.FileSystem.DeleteFile("Q:\autorun.inf", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
            End If
        End If

        If DExists("r") = 2 Then
            If Dir("R:\autorun.inf", FileAttribute.System) <> ("") Then
                My.Computer.FileSystem.DeleteFile("R:\autorun.inf", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
            ElseIf Dir("R:\autorun.inf", FileAttribute.Hidden Or FileAttribute.System) <> ("") Then
                My.Computer.FileSystem.DeleteFile("R:\autorun.inf", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
            End If
        End If

        If DExists("s") = 2 Then
            If Dir("S:\autorun.inf", FileAttribute.System) <> ("") Then
                My.Computer.FileSystem.DeleteFile("S:\autorun.inf", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
            ElseIf Dir("S:\autorun.inf", FileAttribute.Hidden Or FileAttribute.System) <> ("") Then
                My.Computer.FileSystem.DeleteFile("S:\autorun.inf", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
            End If
        End If

        If DExists("t") = 2 Then
            If Dir("T:\autorun.inf", FileAttribute.System) <> ("") Then
                My.Computer.FileSystem.DeleteFile("T:\autorun.inf", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
            ElseIf Dir("T:\autorun.inf", FileAttribute.Hidden Or FileAttribute.System) <> ("") Then
                My.Computer.FileSystem.DeleteFile("T:\autorun.inf", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
            End If
        End If

        If DExists("u") = 2 Then
            If Dir("U:\autorun.inf", FileAttribute.System) <> ("") Then
                My.Computer.FileSystem.DeleteFile("U:\autorun.inf", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
            ElseIf Dir("U:\autorun.inf", FileAttribute.Hidden Or FileAttribute.System) <> ("") Then
                My.Computer.FileSystem.DeleteFile("U:\autorun.inf", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
            End If
        End If

        If DExists("v") = 2 Then
            If Dir("V:\autorun.inf", FileAttribute.System) <> ("") Then
                My.Computer.FileSystem.DeleteFile("V:\autorun.inf", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
            ElseIf Dir("V:\autorun.inf", FileAttribute.Hidden Or FileAttribute.System) <> ("") Then
                My.Computer.FileSystem.DeleteFile("V:\autorun.inf", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
            End If
        End If

        If DExists("w") = 2 Then
            If Dir("W:\autorun.inf", FileAttribute.System) <> ("") Then
                My.Computer.FileSystem.DeleteFile("W:\autorun.inf", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
            ElseIf Dir("W:\autorun.inf", FileAttribute.Hidden Or FileAttribute.System) <> ("") Then
                My.Computer.FileSystem.DeleteFile("W:\autorun.inf", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
            End If
        End If

        If DExists("x") = 2 Then
            If Dir("X:\autorun.inf", FileAttribute.System) <> ("") Then
                My.Computer.FileSystem.DeleteFile("X:\autorun.inf", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
            ElseIf Dir("X:\autorun.inf", FileAttribute.Hidden Or FileAttribute.System) <> ("") Then
                My.Computer.FileSystem.DeleteFile("X:\autorun.inf", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
            End If
        End If

        If DExists("y") = 2 Then
            If Dir("Y:\autorun.inf", FileAttribute.System) <> ("") Then
                My.Computer.FileSystem.DeleteFile("Y:\autorun.inf", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
            ElseIf Dir("Y:\autorun.inf", FileAttribute.Hidden Or FileAttribute.System) <> ("") Then
                My.Computer.FileSystem.DeleteFile("Y:\autorun.inf", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
            End If
        End If

        ' Z is the last letter checked. A and B are never passed to DExists, so no autorun.inf is
        ' removed from them.
        If DExists("z") = 2 Then
            If Dir("Z:\autorun.inf", FileAttribute.System) <> ("") Then
                My.Computer.FileSystem.DeleteFile("Z:\autorun.inf", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
            ElseIf Dir("Z:\autorun.inf", FileAttribute.Hidden Or FileAttribute.System) <> ("") Then
                My.Computer.FileSystem.DeleteFile("Z:\autorun.inf", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
            End If
        End If
        ' WriteAllText creates C:\hart.reg or overwrites an existing one. The first line is the
        ' header that .reg files start with. Lines ending in a backslash continue a hex value onto
        ' the next line, and hex(2) marks an expandable-string value in the .reg format. Button2
        ' and Button4 look for this exact path, so renaming it means changing all three handlers.
        System.IO.File.WriteAllText("C:\hart.reg", "Windows Registry Editor Version 5.00" & vbCrLf & _
            "[HKEY_CLASSES_ROOT\Drive]" & vbCrLf & _
            "@=""Drive""" & vbCrLf & _
            """EditFlags""=hex:d2,01,00,00" & vbCrLf & _
            "[HKEY_CLASSES_ROOT\Drive\DefaultIcon]" & vbCrLf & _
            "@=hex(2):25,00,53,00,79,00,73,00,74,00,65,00,6d,00,52,00,6f,00,6f,00,74,00,25,\" & vbCrLf & _
            "00,5c,00,53,00,79,00,73,00,74,00,65,00,6d,00,33,00,32,00,5c,00,73,00,68,00,\" & vbCrLf & _
            "65,00,6c,00,6c,00,33,00,32,00,2e,00,64,00,6c,00,6c,00,2c,00,38,00,00,00" & vbCrLf & _
            "[HKEY_CLASSES_ROOT\Drive\shell]" & vbCrLf & _
            "@=""none""" & vbCrLf & _
            "[HKEY_CLASSES_ROOT\Drive\shell\find]" & vbCrLf & _
            """SuppressionPolicy""=dword:00000080" & vbCrLf & _
            "[HKEY_CLASSES_ROOT\Drive\shell\find\command]" & vbCrLf & _
            "@=hex(2):25,00,53,00,79,00,73,00,74,00,65,00,6d,00,52,00,6f,00,6f,00,74,00,25,\" & vbCrLf & _
            "00,5c,00,45,00,78,00,70,00,6c,00,6f,00,72,00,65,00,72,00,2e,00,65,00,78,00,\" & vbCrLf & _
            "65,00,00,00" & vbCrLf & _
            "[HKEY_CLASSES_ROOT\Drive\shell\find\ddeexec]" & vbCrLf & _
            "@=""[FindFolder(\""%l\"",%I)]""" & vbCrLf & _
            """NoActivateHandler""=""""" & vbCrLf & _
            "[HKEY_CLASSES_ROOT\Drive\shell\find\ddeexec\application]" & vbCrLf & _
            "@=""Folders""" & vbCrLf & _
            "[HKEY_CLASSES_ROOT\Drive\shell\find\ddeexec\topic]" & vbCrLf & _
            "@=""AppProperties""" & vbCrLf & _
            "[HKEY_CLASSES_ROOT\Drive\shellex]" & vbCrLf & _
            "[HKEY_CLASSES_ROOT\Drive\shellex\ContextMenuHandlers]" & vbCrLf & _
            "[HKEY_CLASSES_ROOT\Drive\shellex\ContextMenuHandlers\Offline Files]" & vbCrLf & _
            "@=""{750fdf0e-2a26-11d1-a3ea-080036587f03}""" & vbCrLf & _
            "[HKEY_CLASSES_ROOT\Drive\shellex\ContextMenuHandlers\Sharing]" & vbCrLf & _
            "@=""{f81e9010-6ea4-11ce-a7ff-00aa003ca9f6}""" & vbCrLf & _
            "[HKEY_CLASSES_ROOT\Drive\shellex\ContextMenuHandlers\{59099400-57FF-11CE-BD94-0020AF85B590}]" & vbCrLf & _
            "[HKEY_CLASSES_ROOT\Drive\shellex\ContextMenuHandlers\{cc86590a-b60a-48e6-996b-41d25ed39a1e}]" & vbCrLf & _
            "@=""Portable Media Devices Menu""" & vbCrLf & _
            "[HKEY_CLASSES_ROOT\Drive\shellex\ContextMenuHandlers\{fbeb8a05-beee-4442-804e-409d6c4515e9}]" & vbCrLf & _
            "@=""""" & vbCrLf & _
            "[HKEY_CLASSES_ROOT\Drive\shellex\ContextMenuHandlers\{fbeb8a05-beee-4442-804e-409d6c4515e9}]" & vbCrLf & _
            "[HKEY_CLASSES_ROOT\Drive\shellex\ContextMenuHandlers\{fbeb8a05-beee-4442-804e-409d6c4515e9}]" & vbCrLf & _
            "[HKEY_CLASSES_ROOT\Drive\shellex\FolderExtensions]" & vbCrLf & _
            "[HKEY_CLASSES_ROOT\Drive\shellex\FolderExtensions\{fbeb8a05-beee-4442-804e-409d6c4515e9}]" & vbCrLf & _
            "@=""""" & vbCrLf & _
            """DriveMask""=dword:00000020" & vbCrLf & _
            "[HKEY_CLASSES_ROOT\Drive\shellex\PropertySheetHandlers]" & vbCrLf & _
            "[HKEY_CLASSES_ROOT\Drive\shellex\PropertySheetHandlers\Sharing]" & vbCrLf & _
            "@=""{f81e9010-6ea4-11ce-a7ff-00aa003ca9f6}""" & vbCrLf & _
            "[HKEY_CLASSES_ROOT\Drive\shellex\PropertySheetHandlers\{1F2E5C40-9550-11CE-99D2-00AA006E086C}]" & vbCrLf & _
            "[HKEY_CLASSES_ROOT\Drive\shellex\PropertySheetHandlers\{7988B573-EC89-11cf-9C00-00AA00A14F56}]" & vbCrLf & _
            "@=""""" & vbCrLf & _
            "[HKEY_CLASSES_ROOT\Drive\shellex\PropertySheetHandlers\{ECCDF543-45CC-11CE-B9BF-0080C87CDBA6}]" & vbCrLf & _
            "[HKEY_CLASSES_ROOT\Drive\shellex\PropertySheetHandlers\{fbeb8a05-beee-4442-804e-409d6c4515e9}]" & vbCrLf & _
            "@=""""")
        ' UseShellExecute True makes the shell open the .reg file through its file association
        ' instead of running it as a program. Merging it into the registry is left to that
        ' associated handler.
        Dim psi As New ProcessStartInfo
        psi.UseShellExecute = True

        psi.FileName = "C:\hart.reg"

        ' The returned Process is discarded and nothing waits on it, so the .reg file must outlive
        ' this handler; Button2 and Button4 remove it later.
        Process.Start(psi)

    End Sub

    ''' <summary>
    ''' Closes the window in both branches; the file check only decides whether C:\hart.reg is
    ''' deleted first.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Each test reads as (Dir(...) = "") = False, that is, "Dir found something". For example,
        ' if hart.reg exists with no attributes, the System lookup returns "hart.reg", "hart.reg"
        ' = "" is False, and False = False is True. Or doesn't short-circuit, so the Hidden lookup
        ' runs even when the first one already matched.
        If Dir("C:\hart.reg", FileAttribute.System) = ("") = False Or Dir("C:\hart.reg", FileAttribute.Hidden) = ("") = False Then
            ' The file is deleted before Me.Close, so the deletion happens even though the window
            ' then closes.
            My.Computer.FileSystem.DeleteFile("C:\hart.reg", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
            Me.Close()
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Only the Yes answer ends the program, and it opens a web page in the default browser first.
    ''' Any other answer deletes C:\hart.reg if it exists and leaves the window open.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim answer As String
        ' MsgBox returns a MsgBoxResult, which is stored in a String here. The comparison below
        ' relies on Option Strict Off converting between the string and DialogResult.Yes, whose
        ' value is the same number as MsgBoxResult.Yes.
        answer = MsgBox("Are you sure want to Exit XP Multi-Tool?", vbYesNo)
        If answer = DialogResult.Yes Then
            ' This uses the same found-it test as Button2: a file with no attributes is matched by
            ' the System lookup, and a hidden one by the Hidden lookup.
            If Dir("C:\hart.reg", FileAttribute.System) = ("") = False Or Dir("C:\hart.reg", FileAttribute.Hidden) = ("") = False Then
                My.Computer.FileSystem.DeleteFile("C:\hart.reg", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)

                ' Process.Start with a web address opens it in the default browser. End then stops
                ' the whole program at once, without running the usual form-closing events.
                System.Diagnostics.Process.Start("http://www.toolauthor.example")
                End
            Else
                ' This runs when no C:\hart.reg is left to remove, and the exit is the same as in
                ' the branch above.
                System.Diagnostics.Process.Start("http://www.toolauthor.example")
                End

            End If
        ElseIf Dir("C:\hart.reg", FileAttribute.System) = ("") = False Or Dir("C:\hart.reg", FileAttribute.Hidden) = ("") = False Then
            ' On a No answer the leftover registry file is still removed, but the window stays
            ' open.
            My.Computer.FileSystem.DeleteFile("C:\hart.reg", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
        End If
    End Sub

    ''' <summary>
    ''' Opens the same web address as Button4's exit path, in the default browser; nothing else on
    ''' the form changes.
    ''' </summary>
    Private Sub PictureBox5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        System.Diagnostics.Process.Start("http://www.toolauthor.example")
    End Sub

    ''' <summary>
    ''' This does exactly what PictureBox5_Click does, so a change to the address has to be made in
    ''' both handlers and in Button4's two exit branches.
    ''' </summary>
    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        System.Diagnostics.Process.Start("http://www.toolauthor.example")
    End Sub
End Class
