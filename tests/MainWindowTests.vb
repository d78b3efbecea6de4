''' <summary>
''' Checks that Form1's two buttons show Form3 and Form8, then closes all forms so later tests start
''' fresh.
''' </summary>
Public Class MainWindowTests

    <Fact>
    Public Sub MainWindowOpensBothTools()
        With XP_Multi_Tool.My.MyProject.Forms
            .Form1.Show()
            .Form1.Button1.PerformClick()
            Assert.True(.Form3.Visible)
            .Form1.Button2.PerformClick()
            Assert.True(.Form8.Visible)
        End With
        Ui.CloseAll()
    End Sub
End Class
