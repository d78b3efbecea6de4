''' <summary>
''' Tests Form8's buttons against the real current-user and local-machine registry. The constructor
''' snapshots every value the buttons may touch, plus a Neighbour value in each key, and then opens
''' Form8 through Form1's Button2. Each test plants policies set to 1, presses a button while
''' answering its OK message box, and checks that the value is gone from both hives. Neighbour still
''' reading 1 shows that only the named value was deleted, not the key. Dispose closes the forms and
''' puts the registry back.
''' </summary>
Public Class Form8Tests
    Implements IDisposable

    Private Const SystemKey As String = "Software\Microsoft\Windows\CurrentVersion\Policies\System"
    Private Const ExplorerKey As String = "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer"
    Private Const HiddenKey As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\Explorer\Advanced\Folder\Hidden"
    ''' <summary>
    ''' Every planting and check loops over both hives, so each button must clear the policy in HKCU
    ''' and HKLM alike.
    ''' </summary>
    Private Shared ReadOnly Hives() As RegistryKey = {Registry.CurrentUser, Registry.LocalMachine}

    ''' <summary>
    ''' The snapshot is taken before any test writes, so Dispose also deletes keys that Plant had to
    ''' create.
    ''' </summary>
    Private ReadOnly snapshot As New RegistrySnapshot()
    Private ReadOnly form As XP_Multi_Tool.Form8

    Public Sub New()
        For Each hive As RegistryKey In Hives
            ' Neighbour is kept too, because Plant writes it into both keys.
            snapshot.Keep(hive, SystemKey, "DisableRegistryTools", "DisableTaskMgr", "Neighbour")
            snapshot.Keep(hive, ExplorerKey, "NoFolderOptions", "NoViewContextMenu", "Neighbour")
        Next
        ' Type is read only under LocalMachine, so only that hive is kept for it.
        snapshot.Keep(Registry.LocalMachine, HiddenKey, "Type")
        With XP_Multi_Tool.My.MyProject.Forms
            .Form1.Show()
            .Form1.Button2.PerformClick()
            form = .Form8
        End With
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.CloseAll()
        snapshot.Dispose()
    End Sub

    ''' <summary>Sets a Neighbour value and the named policies to 1 under key in both hives.</summary>
    Private Shared Sub Plant(ByVal key As String, ByVal ParamArray names() As String)
        For Each hive As RegistryKey In Hives
            Using k As RegistryKey = hive.CreateSubKey(key)
                ' Append returns a new sequence and leaves names unchanged, so Plant(key) with no
                ' names still creates the key and sets Neighbour.
                For Each name As String In names.Append("Neighbour")
                    ' An Integer is stored as a DWord, so GetValue gives back Integer 1, which the
                    ' Assert.Equal(1, ...) in AssertGone matches.
                    k.SetValue(name, 1)
                Next
            End Using
        Next
    End Sub

    Private Shared Sub AssertGone(ByVal key As String, ByVal name As String)
        For Each hive As RegistryKey In Hives
            Using k As RegistryKey = hive.OpenSubKey(key)
                ' k is Nothing if the key is missing, so this relies on Plant having created it
                ' first.
                Assert.Null(k.GetValue(name))
                Assert.Equal(1, k.GetValue("Neighbour"))
            End Using
        Next
    End Sub

    Private Function Press(ByVal button As String) As Boolean
        ' Controls(button) searches only the form's direct children, so each button must sit
        ' directly on the form. The result says whether an OK box appeared.
        Return Ui.Answering("OK", Sub() CType(form.Controls(button), Button).PerformClick())
    End Function

    <Theory>
    <InlineData("Button1", SystemKey, "DisableRegistryTools")>
    <InlineData("Button3", SystemKey, "DisableTaskMgr")>
    <InlineData("Button4", ExplorerKey, "NoViewContextMenu")>
    Public Sub ButtonRemovesItsPolicyFromBothHives(ByVal button As String, ByVal key As String, ByVal name As String)
        Plant(key, name)
        Assert.True(Press(button))
        AssertGone(key, name)
    End Sub

    <Fact>
    Public Sub FolderOptionsRemovesItsPolicyAndSetsHiddenType()
        Plant(ExplorerKey, "NoFolderOptions")
        ' Type is set to something else first, so reading Group afterwards proves the button wrote
        ' it.
        Registry.SetValue("HKEY_LOCAL_MACHINE\" & HiddenKey, "Type", "checkbox")
        Assert.True(Press("Button2"))
        AssertGone(ExplorerKey, "NoFolderOptions")
        Assert.Equal("Group", Registry.GetValue("HKEY_LOCAL_MACHINE\" & HiddenKey, "Type", Nothing))
    End Sub

    <Fact>
    Public Sub AutoLiftsAllFour()
        Plant(SystemKey, "DisableRegistryTools", "DisableTaskMgr")
        Plant(ExplorerKey, "NoFolderOptions", "NoViewContextMenu")
        ' Answering stops after the first dialog, so Button5 must lift all four policies behind a
        ' single message box or the click never returns.
        Assert.True(Press("Button5"))
        AssertGone(SystemKey, "DisableRegistryTools")
        AssertGone(SystemKey, "DisableTaskMgr")
        AssertGone(ExplorerKey, "NoFolderOptions")
        AssertGone(ExplorerKey, "NoViewContextMenu")
        Assert.Equal("Group", Registry.GetValue("HKEY_LOCAL_MACHINE\" & HiddenKey, "Type", Nothing))
    End Sub

    <Fact>
    Public Sub AbsentValueStillShowsTheMessage()
        ' With no names, Plant creates the key and sets only Neighbour, and DeleteValue with False
        ' does not throw when DisableTaskMgr is already absent.
        Plant(SystemKey)
        For Each hive As RegistryKey In Hives
            Using k As RegistryKey = hive.OpenSubKey(SystemKey, True)
                k.DeleteValue("DisableTaskMgr", False)
            End Using
        Next
        Assert.True(Press("Button3"))
        AssertGone(SystemKey, "DisableTaskMgr")
    End Sub

    <Fact>
    Public Sub ExitAnsweredNoStaysOpenAndBackCloses()
        ' PictureBox has no PerformClick, so Ui.Click raises Click. Answering No must leave the
        ' form shown.
        Assert.True(Ui.Answering("No", Sub() Ui.Click(form.PictureBox8)))
        Assert.True(form.Visible)
        ' Back closes without a message box, which disposes the shown form.
        Ui.Click(form.PictureBox1)
        Assert.True(form.IsDisposed)
    End Sub
End Class
