' The forms share the registry, the working directory and one display, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Works the program's forms the way a user does.</summary>
Friend Module Ui

    ''' <summary>
    ''' Runs click and presses the button captioned answer on the message box that it shows.
    ''' Tells whether a message box was shown.
    ''' </summary>
    Function Answering(ByVal answer As String, ByVal click As Action) As Boolean
        Dim answered As Boolean = False
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick,
                Sub()
                    Dim dialog As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Modal)
                    If dialog Is Nothing Then Return
                    timer.Stop()
                    answered = True
                    dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = answer).PerformClick()
                End Sub
            timer.Start()
            click()
        End Using
        Return answered
    End Function

    ''' <summary>Raises Click on a control that has no PerformClick, such as a PictureBox.</summary>
    Sub Click(ByVal control As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
    End Sub

    Sub CloseAll()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Close()
        Next
    End Sub
End Module
