''' <summary>
''' Form whose close button empties its five text boxes and then closes it; its load handler does
''' nothing.
''' </summary>
Public Class CSResults

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        txtAJCC.Text = ""
        txtAJCC7.Text = ""
        txtMessage.Text = ""
        txtSEER1997.Text = ""
        txtSEER2000.Text = ""
        Me.Close()
    End Sub

    Private Sub CSResults_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
