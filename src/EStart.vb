''' <summary>
''' Stand-in for the promotion dialog of the E START app, an outside ad program that cannot be had
''' here: it only says that the app is not installed and closes on OK. It writes no file.
''' </summary>
Public Class EStart

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

End Class
