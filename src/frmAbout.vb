''' <summary>
''' Shows the two name strings that a caller sets in its public fields before showing the form. OK
''' just closes it.
''' </summary>
Public Class frmAbout
    Public strCompanyName As String
    Public strSoftwareName As String

    Private Sub frmAbout_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblSoftwareName.Text = strSoftwareName
        lblCompanyName.Text = strCompanyName
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub
End Class
