''' <summary>The main window: a button for each window of the program.</summary>
Public Class Startmeny

    Private Sub Startmeny_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ApplyAppAppearance(Me)
        ' The title joins three shared values with a space and a dash, so the values A, 2 and B
        ' give "A 2 - B".
        Text = Prognamn & " " & vernr & " - " & Firmanamn
    End Sub

    ''' <summary>Shown comes before the menu takes the focus, which lifts it over the requested window;
    ''' that window is opened after.</summary>
    Private Sub Startmeny_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' BeginInvoke queues the call on this window's message loop, so it runs only after this
        ' handler and the activation that follows have finished.
        BeginInvoke(New Action(AddressOf OpenRequestedFormIfAny))
    End Sub

    Private Sub KontoplanB_Click(sender As Object, e As EventArgs) Handles KontoplanB.Click
        ' Windows reached by name go through the text lookup. It ignores case and surrounding
        ' spaces, and it brings back an open window, even a minimized one, instead of making a
        ' second one.
        OpenOrActivateFormByName("KONTOPLANF")
    End Sub

    Private Sub RedrapportB_Click(sender As Object, e As EventArgs) Handles RedrapportB.Click
        OpenOrActivateFormByName("REDRAPPORTF")
    End Sub

    Private Sub LevSokB_Click(sender As Object, e As EventArgs) Handles LevSokB.Click
        ' Windows reached by type go through the generic call; clicking twice still leaves one
        ' open window of that type.
        OpenOrActivateForm(Of LevSokF)()
    End Sub

    Private Sub LevresbokforingB_Click(sender As Object, e As EventArgs) Handles LevresbokforingB.Click
        OpenOrActivateForm(Of LevresbokforingF)()
    End Sub

    Private Sub SkapaRakenskapArB_Click(sender As Object, e As EventArgs) Handles SkapaRakenskapArB.Click
        OpenOrActivateForm(Of SkapaRakenskapArF)()
    End Sub

    Private Sub DagbokB_Click(sender As Object, e As EventArgs) Handles DagbokB.Click
        OpenOrActivateFormByName("DAGBOKF")
    End Sub

    Private Sub LevregB_Click(sender As Object, e As EventArgs) Handles LevregB.Click
        OpenOrActivateFormByName("LEVREGF")
    End Sub

    Private Sub LevresB_Click(sender As Object, e As EventArgs) Handles LevresB.Click
        OpenOrActivateFormByName("LEVRESF")
    End Sub

    Private Sub AvslutaK_Click(sender As Object, e As EventArgs) Handles AvslutaK.Click
        Close()
    End Sub
End Class
