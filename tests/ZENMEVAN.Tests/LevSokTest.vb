''' <summary>
''' Tests the supplier search form on two seeded suppliers, T801 and T802. The constructor inserts
''' them after Borja, and Dispose deletes every T8 number and any null-numbered row before calling
''' Borja again. The test searches by each of four keys, edits and adds grid rows, saves and checks
''' the table, then clicks a name to open the journal form.
''' </summary>
Public Class LevSokTest
    Implements IDisposable

    Public Sub New()
        Borja()
        Sql("INSERT INTO levreg (levnr, levnamn, levgrupp, levtyp) VALUES ('T801', 'Testlev Alfa', 'TGA', 'TTA'), ('T802', 'Testlev Beta', 'TGB', 'TTB')")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Sql("DELETE FROM levreg WHERE levnr LIKE 'T8%' OR levnr IS NULL")
        Borja()
    End Sub

    <Fact>
    Public Sub SokerPaVarjeNyckelSpararOchKlickLanderIDagbok()
        Dim l As New LevSokF()
        l.Show()
        ' Each search term, including the partial name, must match T802 only, so Testlev Beta is
        ' the single result.
        For Each fall In {(l.LevNamnRB, "Testlev B"), (l.LevnrRB, "T802"), (l.LeverantörGruppRB, "TGB"), (l.LevTypRB, "TTB")}
            fall.Item1.Checked = True
            l.Sokbegrepp.Text = fall.Item2
            Kor(l, "Sokbegrepp_KeyUp", New KeyEventArgs(Keys.Enter))
            Dim namn = l.DataGridView1.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(Function(r) r.Cells(2).Value).ToList()
            Assert.Equal({"Testlev Beta"}, namn)
        Next

        Dim g As DataGridView = l.DataGridView1
        Klicka(g, 6, 0) : Skriv(g, "08-123456", Keys.Enter)
        Klicka(g, 1, g.NewRowIndex) : Skriv(g, "T803", Keys.Tab) : Skriv(g, "Testlev Gamma", Keys.Enter)
        Kor(l, "Spara_Click")
        Assert.Equal("08-123456", Sql("SELECT telefon FROM levreg WHERE levnr = 'T802'"))
        Assert.Equal("Testlev Gamma", Sql("SELECT levnamn FROM levreg WHERE levnr = 'T803'"))
        ' The trailing new row must not be saved as a row without a number.
        Assert.Equal(0L, CLng(Sql("SELECT COUNT(*) FROM levreg WHERE levnr IS NULL")))

        Klicka(g, 2, 0)
        Dim dagbok As DagbokF = Application.OpenForms.OfType(Of DagbokF)().Single()
        Assert.Equal("T802 Testlev Beta", dagbok.TextTB.Text)
        Assert.Same(dagbok.FaktNRTB, dagbok.ActiveControl)
        Klicka(g, 2, g.NewRowIndex)
        Assert.True(dagbok.Visible)
    End Sub
End Class
