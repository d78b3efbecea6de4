''' <summary>
''' Tests Form3 against a temporary folder whose entries named like C: stand for drives. Each test
''' gets its own fresh folder already holding C:, makes it the working directory and reaches Form3
''' through Form1's Button1. Dispose closes every form, restores the working directory and deletes
''' the folder.
''' </summary>
Public Class Form3Tests
    Implements IDisposable

    ''' <summary>
    ''' Kept so Dispose can give later tests back the working directory they expect.
    ''' </summary>
    Private ReadOnly home As String = Directory.GetCurrentDirectory()
    ''' <summary>
    ''' A random name gives each test instance its own empty folder, so drives left by one test
    ''' never reach the next.
    ''' </summary>
    Private ReadOnly drives As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly form As XP_Multi_Tool.Form3

    ''' <summary>Opens HART in an empty folder that holds drive C: (MONO_IOMAP maps X:\ to the folder X:).</summary>
    Public Sub New()
        ' CreateDirectory also makes the missing parent folder, so drives exists before it becomes
        ' the working directory on the next line.
        Directory.CreateDirectory(Drive("C:"))
        Directory.SetCurrentDirectory(drives)
        With XP_Multi_Tool.My.MyProject.Forms
            .Form1.Show()
            .Form1.Button1.PerformClick()
            form = .Form3
        End With
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Forms are closed first, so the next test's constructor gets new default instances of
        ' Form1 and Form3.
        Ui.CloseAll()
        Directory.SetCurrentDirectory(home)
        Directory.Delete(drives, True)
    End Sub

    ''' <summary>
    ''' Drive("C:", "autorun.inf") gives drives\C:\autorun.inf, and Drive() with no parts gives
    ''' drives itself.
    ''' </summary>
    Private Function Drive(ByVal ParamArray parts() As String) As String
        Return Path.Combine({drives}.Concat(parts).ToArray())
    End Function

    <Fact>
    Public Sub RemoveDeletesAutorunFromReadyDrivesAndWritesHartReg()
        Directory.CreateDirectory(Drive("E:"))
        ' F: is a ready drive with no autorun.inf, so removal must also pass drives that have
        ' nothing to delete.
        Directory.CreateDirectory(Drive("F:"))
        File.WriteAllText(Drive("C:", "autorun.inf"), "[autorun]")
        File.WriteAllText(Drive("E:", "autorun.inf"), "[autorun]")
        ' A plain file is a drive with no media, which the button must skip.
        File.WriteAllText(Drive("D:"), "no media")
        Try
            form.Button3.PerformClick()
        Catch ex As ComponentModel.Win32Exception
            ' The shell launch of C:\hart.reg, which Mono cannot do.
        End Try
        Assert.False(File.Exists(Drive("C:", "autorun.inf")))
        Assert.False(File.Exists(Drive("E:", "autorun.inf")))
        Assert.Equal("no media", File.ReadAllText(Drive("D:")))
        ' Lines end in CR LF, and a backslash at a line's end carries a value on to the next.
        Dim lines() As String = File.ReadAllText(Drive("C:", "hart.reg")).Replace("\" & vbCrLf, "").Split({vbCrLf}, StringSplitOptions.None)
        Assert.Equal("Windows Registry Editor Version 5.00", lines(0))
        Assert.Contains("[HKEY_CLASSES_ROOT\Drive\shell]", lines)
        ' Assert.All passes when no line starts with @=hex(2):, so this checks only the format of
        ' such lines, as comma-separated lowercase byte pairs.
        Assert.All(lines.Where(Function(l) l.StartsWith("@=hex(2):")), Sub(l) Assert.Matches("^@=hex\(2\):([0-9a-f]{2},)*[0-9a-f]{2}$", l))
    End Sub

    <Fact>
    Public Sub DExistsTellsAbsentNotReadyAndReady()
        ' Only whether the entry is a file matters here, so empty content is enough.
        File.WriteAllText(Drive("D:"), "")
        ' g has no entry and gives 0, the file d gives 1, and the folder c gives 2.
        Assert.Equal(0, form.DExists("g"))
        Assert.Equal(1, form.DExists("d"))
        Assert.Equal(2, form.DExists("c"))
    End Sub

    <Fact>
    Public Sub ExitAnsweredNoAndBackDeleteHartReg()
        Dim reg As String = Drive("C:", "hart.reg")
        File.WriteAllText(reg, "")
        ' Answering returns True only if a message box appeared, and hart.reg must be gone even
        ' though the form stays open after No.
        Assert.True(Ui.Answering("No", Sub() form.Button4.PerformClick()))
        Assert.False(File.Exists(reg))
        Assert.True(form.Visible)
        File.WriteAllText(reg, "")
        ' This is not wrapped in Answering, so Back must close the form without showing a message
        ' box.
        form.Button2.PerformClick()
        Assert.False(File.Exists(reg))
        Assert.True(form.IsDisposed)
    End Sub
End Class
