''' <summary>
''' Shows the program's title and version in Label1 when the dialog loads, and the OK button closes
''' it.
''' </summary>
Public Class dlgAbout

    Private Sub dlgAbout_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label1.Text = My.Application.Info.Title & " " & My.Application.Info.Version.ToString
    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Me.Close()
    End Sub
End Class
