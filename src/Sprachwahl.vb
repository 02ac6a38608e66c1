''' <summary>
''' Lets the user choose German or English: each radio button stores "D" or "E" in
''' My.Settings.Sprachwahl, saves it, then relabels and enables the forward button, which opens
''' Wartefenster with the matching wait text and closes this form.
''' </summary>
Public Class Sprachwahl

    Private Sub BtnForward_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnForward.Click

        With Wartefenster
            If My.Settings.Sprachwahl = "D" Then .Label1.Text = WartetextDeutsch
            If My.Settings.Sprachwahl = "E" Then .Label1.Text = WartetextEnglisch
            ' Width is taken from the label after its text is set, plus 40, so a 200-wide label
            ' gives a 240-wide window.
            .Width = Wartefenster.Label1.Width + 40
            .StartPosition = FormStartPosition.CenterScreen
            .Show()
        End With

        ' Processes pending messages so the wait window can paint before this form closes.
        Application.DoEvents()
        Me.Close()

    End Sub

    Private Sub RbtnGerman_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbtnGerman.Click

        My.Settings.Sprachwahl = "D"
        ' Saving keeps the choice after a restart.
        My.Settings.Save()
        BtnForward.Text = "Weiter >"
        BtnForward.Enabled = True

    End Sub

    Private Sub RbtnEnglish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbtnEnglish.Click

        My.Settings.Sprachwahl = "E"
        My.Settings.Save()
        BtnForward.Text = "Next >"
        BtnForward.Enabled = True

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        My.Settings.Sprachwahl = ""
        My.Settings.Save()

    End Sub

End Class
