''' <summary>The journal window that LevSokF fills with the supplier that was clicked.</summary>
Public Class DagbokF

    ''' <summary>Writes the supplier that getleverantor found into TextTB.</summary>
    Public Sub Skrivatillform()
        TextTB.Text = levnr & " " & levnamn
    End Sub

    Private Sub AvslutaK_Click(sender As Object, e As EventArgs) Handles AvslutaK.Click
        Close()
    End Sub
End Class
