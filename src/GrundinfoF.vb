''' <summary>The basic information that the forms' Version box shows.</summary>
Public Class GrundinfoF

    Private Sub GrundinfoF_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The text is built once, when the form loads, so settings that change while the window
        ' stays open show only after it is opened again.
        InfoL.Text = Firmanamn & vbCrLf & "KlientID: " & KlientID & vbCrLf & "ODBCsource: " & odbcsourcer & vbCrLf &
            "Databasnamn: " & databasnamn & vbCrLf & "Räkenskapsår: " & rakenskapID & vbCrLf & "Version: " & Prognamn & " " & vernr
    End Sub

    Private Sub AvslutaK_Click(sender As Object, e As EventArgs) Handles AvslutaK.Click
        Close()
    End Sub
End Class
