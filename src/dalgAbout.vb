''' <summary>
''' Closes the dialog, reporting OK to its caller, when OK_Button is clicked.
''' </summary>
Public Class dalgAbout

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
