''' <summary>
''' Tests the account plan window against the program's database. Each test builds a fresh window
''' and drives its grid with simulated clicks and keys. It then checks the grid, the balance label,
''' the save button, the rows written and the printed or previewed output. Dispose removes or
''' restores every row the tests add or change, so the next test starts from the same seeded plan.
''' </summary>
Public Class KontoplanTest
    Implements IDisposable

    Private ReadOnly k As KontoplanF

    ''' <summary>
    ''' xUnit makes a new instance of the class for each test, so every test gets its own shown
    ''' window.
    ''' </summary>
    Public Sub New()
        Borja()
        k = New KontoplanF()
        k.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Sql("DELETE FROM kontoplan WHERE clientid = '1' AND (rakenskapid = '9901' OR kontonummer IN ('1940', '5010'))")
        ' Puts back the opening balances 1000 and 49000. They sum to 50000, which is what keeps
        ' DiffL at 0,00 for the seeded year.
        Sql("UPDATE kontoplan SET ingaendebalans = IF(kontonummer = '1910', 1000, 49000) WHERE clientid = '1' AND rakenskapid = '2026' AND kontonummer IN ('1910', '1930')")
        Sql("DELETE FROM nummerserier WHERE clientid = '1' AND serienamn = 'Nästa verifnummer 9901'")
        Sql("DELETE FROM dagbok WHERE text = 'Kontoplantest'")
        Borja()
    End Sub

    Private Function Konton() As List(Of String)
        ' Column 3 holds the account number; the new-row placeholder is left out.
        Return k.DataGridView1.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(Function(r) r.Cells(3).Value.ToString()).ToList()
    End Function

    <Fact>
    Public Sub LaddarAretsKontonOchSparaKontonSomRedigeratsOchLagtsTillIGriden()
        Assert.Equal({"1910", "1930", "2081", "2440", "2610", "2640", "3010", "4010"}, Konton())
        Assert.Contains("2026", k.rakidCB.Items.Cast(Of String)())
        Assert.Equal("0,00", k.DiffL.Text)
        Assert.True(k.SparaB.Enabled)

        Dim g As DataGridView = k.DataGridView1
        ' Changing 1000 to 1500,50 and 49000 to 48499,50 keeps the sum at 50000, so DiffL stays
        ' 0,00.
        Klicka(g, 9, 0) : Skriv(g, "1500,50", Keys.Enter)
        Klicka(g, 9, 1) : Skriv(g, "48499,50", Keys.Enter)
        ' An account that is typed and then cancelled with two Escapes must leave no row; 5020 is
        ' absent from the list after saving.
        Klicka(g, 3, g.NewRowIndex) : Skriv(g, "5020", Keys.Escape) : Tangent(g, Keys.Escape)
        Klicka(g, 3, g.NewRowIndex) : Skriv(g, "5010", Keys.Tab) : Skriv(g, "Lokalhyra", Keys.Enter)
        Assert.Equal("0,00", k.DiffL.Text)
        Kor(k, "Spara_Click")
        Assert.Equal(1500.5D, CDec(Sql("SELECT ingaendebalans FROM kontoplan WHERE clientid = '1' AND rakenskapid = '2026' AND kontonummer = '1910'")))
        Assert.Equal(48499.5D, CDec(Sql("SELECT ingaendebalans FROM kontoplan WHERE clientid = '1' AND rakenskapid = '2026' AND kontonummer = '1930'")))
        ' The window fills kontogrupp from the number 5010, and the saved row must carry a
        ' non-empty mytimestamp.
        Assert.Equal("Lokalhyra Övriga rörelseutgifter", Sql("SELECT CONCAT(kontonamn, ' ', kontogrupp) FROM kontoplan WHERE clientid = '1' AND rakenskapid = '2026' AND kontonummer = '5010' AND mytimestamp <> ''"))
        Assert.Equal({"1910", "1930", "2081", "2440", "2610", "2640", "3010", "4010", "5010"}, Konton())
        k.FGCB.Checked = False
        ' With FGCB cleared, the print goes to the printer instead of a preview.
        Assert.Contains("Lokalhyra", Pdf(Sub() Kor(k, "UtskriftToolStripMenuItem_Click")))
    End Sub

    <Fact>
    Public Sub ObalanseradIngaendebalansSparasBaraEfterVarningen()
        Klicka(k.DataGridView1, 9, 0) : Skriv(k.DataGridView1, "1500", Keys.Enter)
        ' 1500 against the restored 1000 puts the plan 500 out of balance, which disables save.
        Assert.Equal("500,00", k.DiffL.Text)
        Assert.False(k.SparaB.Enabled)
        ' Cancel on the warning keeps save disabled, and OK enables it, so saving an unbalanced
        ' plan needs that confirmation.
        Svara(Sub() Kor(k, "Gnamn_Click"), DialogResult.Cancel)
        Assert.False(k.SparaB.Enabled)
        Dim varning = Svara(Sub() Kor(k, "Gnamn_Click"))
        Assert.StartsWith("Denna möjlighet", varning.Single())
        Assert.True(k.SparaB.Enabled)
    End Sub

    <Fact>
    Public Sub DeleteVarnarForKontoIDagbokenOchTarBortAnnatKontoViaSpara()
        Sql("INSERT INTO dagbok (clientid, rakenskapid, verifnummer, datum, text, kontonummer, belopp) VALUES ('1', '2026', 1, '2026-02-01', 'Kontoplantest', '1910', 10)")
        Sql("INSERT INTO kontoplan (clientid, rakenskapid, kontonummer, kontonamn) VALUES ('1', '2026', '1940', 'Bankkonto 2')")
        Dim g As DataGridView = k.DataGridView1
        ' Row 2 is account 1940, sorted between 1930 and 2081. Row 0, account 1910, is used in the
        ' journal and is added to the selection, so the whole deletion is refused.
        Klicka(g, -1, 2) : g.Rows(0).Selected = True
        Dim varning = Svara(Sub() Tangent(g, Keys.Delete))
        Assert.StartsWith("Ogiltig kontoborttagning", varning.Single())
        Assert.Equal({"1910", "1930", "1940"}, Konton().Take(3))

        Klicka(g, -1, 2)
        ' With only 1940 selected, no message appears and the row leaves the grid at once; the
        ' database row goes only when the plan is saved.
        Assert.Empty(Svara(Sub() Tangent(g, Keys.Delete)))
        Assert.Equal({"1910", "1930", "2081"}, Konton().Take(3))
        Kor(k, "Spara_Click")
        Assert.Null(Sql("SELECT kontonamn FROM kontoplan WHERE clientid = '1' AND rakenskapid = '2026' AND kontonummer = '1940'"))
    End Sub

    <Fact>
    Public Sub AnnatArLaddarGridenOchUtskriftenGarOverFleraSidor()
        For n As Integer = 1 To 60
            ' Sixty accounts, 1100 to 7000 in steps of 100, fill more than one printed page.
            Sql("INSERT INTO kontoplan (clientid, rakenskapid, kontonummer, kontonamn, kontogrupp) VALUES ('1', '9901', ?, ?, ?)", (1000 + n * 100).ToString(), "Konto " & n, k.Getkontogrupp((1000 + n * 100).ToString()))
        Next
        ' Only account 1100 gets a balance, so DiffL shows 125,00.
        Sql("UPDATE kontoplan SET ingaendebalans = 125 WHERE clientid = '1' AND rakenskapid = '9901' AND kontonummer = '1100'")
        k.rakidCB.Items.Add("9901")
        k.rakidCB.SelectedItem = "9901"
        Assert.Equal("9901", rakenskapID)
        Assert.Equal(60, Konton().Count)
        Assert.Equal("125,00", k.DiffL.Text)
        Assert.False(k.SparaB.Enabled)

        k.FGCB.Checked = False
        Dim text As String = Pdf(Sub() Kor(k, "UtskriftToolStripMenuItem_Click"))
        Assert.Contains("Kontoplan", text)
        Assert.Contains("Byggnader och mark", text)
        Assert.Contains("Konto 60", text)
        ' pdftotext separates pages with form feed, character 12, so the non-empty pieces count
        ' the pages.
        Dim sidor As Integer = text.Split(ChrW(12)).Where(Function(s) s.Trim() <> "").Count()
        Assert.True(sidor >= 2)

        k.FGCB.Checked = True
        ' With FGCB set, the preview must show the same page count as the PDF.
        Assert.Equal({"Förhandsgranskning: " & sidor & " sidor"}, Svara(Sub() Kor(k, "UtskriftToolStripMenuItem_Click")))

        ' A year with no account from 3000 up: the balance stops at the grid's last row.
        k.rakidCB.Items.Add("9902")
        k.rakidCB.SelectedItem = "9902"
        Assert.Equal("0,00", k.DiffL.Text)
        Assert.True(k.SparaB.Enabled)
    End Sub

    <Fact>
    Public Sub TitelknappenVisarGrundinfo()
        Kor(k, "Huvud_Click")
        Dim info As GrundinfoF = Application.OpenForms.OfType(Of GrundinfoF)().Single()
        Assert.Contains("Exempelföretaget AB", info.InfoL.Text)
        Assert.Contains("Räkenskapsår: 2026", info.InfoL.Text)
    End Sub
End Class
