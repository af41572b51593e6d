''' <summary>
''' The add-station dialog: hands a station's name and URL to the running main form.
''' </summary>
Public Class AddStationForm
    Inherits System.Windows.Forms.Form

    Friend ReadOnly NameBox As New TextBox With {.Location = New Point(12, 12), .Width = 300}
    Friend ReadOnly UrlBox As New TextBox With {.Location = New Point(12, 40), .Width = 300}
    Friend WithEvents OkButton As New Button With {.Location = New Point(237, 68), .Text = "OK"}

    Public Sub New()
        ClientSize = New Size(324, 100)
        Controls.AddRange(New Control() {NameBox, UrlBox, OkButton})
        AcceptButton = OkButton
    End Sub

    Private Sub OkButton_Click(sender As Object, e As EventArgs) Handles OkButton.Click
        My.Forms.MainForm.AddRadioItem(NameBox.Text, UrlBox.Text)
        Close()
    End Sub

End Class
