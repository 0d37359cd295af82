''' <summary>
''' Checks the menu's dispatch. Each of the eight buttons is clicked twice and must leave exactly
''' one window of its type. A padded, mixed-case name must find the minimized open window, restore
''' it and not create a second one. An unknown name must produce exactly one warning message.
''' </summary>
Public Class DispatcherTest

    <Fact>
    Public Sub VarjeKnappOppnarSittFonsterEnGangOchOkantNamnVarnar()
        Borja()
        Dim meny As New Startmeny()
        For Each knapp As String In {"KontoplanB", "RedrapportB", "LevSokB", "LevresbokforingB", "SkapaRakenskapArB", "DagbokB", "LevregB", "LevresB"}
            Kor(meny, knapp & "_Click")
            ' The second click must reuse the window from the first click; the count of one per
            ' type below proves that.
            Kor(meny, knapp & "_Click")
        Next
        Dim typer = Application.OpenForms.Cast(Of Form)().Select(Function(f) f.GetType().Name).ToList()
        ' Levregf is spelled as the type is named, while the button passed "LEVREGF", so the name
        ' lookup ignores case.
        For Each namn As String In {"KontoplanF", "RedrapportF", "LevSokF", "LevresbokforingF", "SkapaRakenskapArF", "DagbokF", "Levregf", "LevresF"}
            Assert.Equal(1, typer.Where(Function(n) n = namn).Count())
        Next

        Dim levreg As Form = Application.OpenForms.OfType(Of Levregf)().Single()
        levreg.WindowState = FormWindowState.Minimized
        OpenOrActivateFormByName(" levregF ")
        Assert.Equal(FormWindowState.Normal, levreg.WindowState)
        Assert.Same(levreg, Application.OpenForms.OfType(Of Levregf)().Single())

        Assert.Equal({"Unknown target: NOSUCH"}, Svara(Sub() OpenOrActivateFormByName("NOSUCH")))
        ' Disposes the windows opened here so that the next test starts with none.
        Borja()
    End Sub
End Class
