Public Class KontoplanTest
    Implements IDisposable

    Private ReadOnly k As KontoplanF

    Public Sub New()
        Borja()
        k = New KontoplanF()
        k.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Sql("DELETE FROM kontoplan WHERE clientid = '1' AND (rakenskapid = '9901' OR kontonummer = '1940')")
        Sql("DELETE FROM nummerserier WHERE clientid = '1' AND serienamn = 'Nästa verifnummer 9901'")
        Sql("DELETE FROM dagbok WHERE text = 'Kontoplantest'")
        Borja()
    End Sub

    Private Function Konton() As List(Of String)
        Return k.DataGridView1.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(Function(r) r.Cells(3).Value.ToString()).ToList()
    End Function

    <Fact>
    Public Sub LaddarAretsKontonOchDifferensenOchSparaNyttKontoMedGrupp()
        Assert.Equal({"1910", "1930", "2081", "2440", "2610", "2640", "3010", "4010"}, Konton())
        Assert.Contains("2026", k.rakidCB.Items.Cast(Of String)())
        Assert.Equal("0,00", k.DiffL.Text)
        Assert.True(k.SparaB.Enabled)

        Dim dv As DataView = k.DataGridView1.DataSource
        dv.AddNew()
        k.DataGridView1.CurrentCell = k.DataGridView1.Rows(dv.Count - 1).Cells(3)
        Kor(k, "DataGridView1_UserAddedRow", New DataGridViewRowEventArgs(k.DataGridView1.CurrentRow))
        k.DataGridView1.CurrentRow.Cells(3).Value = "1940"
        k.DataGridView1.CurrentRow.Cells(4).Value = "Bankkonto 2"
        k.DataGridView1.CurrentRow.Cells(9).Value = 0
        k.BindingContext(dv).EndCurrentEdit()
        Kor(k, "Spara_Click")
        Assert.Equal("Kassa och bank", Sql("SELECT kontogrupp FROM kontoplan WHERE clientid = '1' AND rakenskapid = '2026' AND kontonummer = '1940'"))
        Assert.NotEqual("", Sql("SELECT mytimestamp FROM kontoplan WHERE clientid = '1' AND rakenskapid = '2026' AND kontonummer = '1940'"))
    End Sub

    <Fact>
    Public Sub ObalanseradIngaendebalansSparasBaraEfterVarningen()
        k.DataGridView1.Rows(0).Cells(9).Value = 1500
        Kor(k, "DataGridView1_CellEndEdit", New DataGridViewCellEventArgs(9, 0))
        Assert.Equal("500,00", k.DiffL.Text)
        Assert.False(k.SparaB.Enabled)
        Svara(Sub() Kor(k, "Gnamn_Click"), DialogResult.Cancel)
        Assert.False(k.SparaB.Enabled)
        Dim varning = Svara(Sub() Kor(k, "Gnamn_Click"))
        Assert.StartsWith("Denna möjlighet", varning.Single())
        Assert.True(k.SparaB.Enabled)
    End Sub

    <Fact>
    Public Sub BorttagningAvAnvantKontoVarnarOchLaddarOm()
        Sql("INSERT INTO dagbok (clientid, rakenskapid, verifnummer, datum, text, kontonummer, belopp) VALUES ('1', '2026', 1, '2026-02-01', 'Kontoplantest', '1910', 10)")
        k.DataGridView1.CurrentCell = k.DataGridView1.Rows(0).Cells(3)
        Kor(k, "DataGridView1_UserDeletingRow", New DataGridViewRowCancelEventArgs(k.DataGridView1.Rows(0)))
        CType(k.DataGridView1.DataSource, DataView)(0).Delete()
        Assert.DoesNotContain("1910", Konton())
        Dim varning = Svara(Sub() Kor(k, "DataGridView1_UserDeletedRow", New DataGridViewRowEventArgs(k.DataGridView1.Rows(0))))
        Assert.StartsWith("Ogiltig kontoborttagning", varning.Single())
        Assert.Equal("1910", Konton().First())
    End Sub

    <Fact>
    Public Sub AnnatArLaddarGridenOchUtskriftenGarOverFleraSidor()
        For n As Integer = 1 To 60
            Sql("INSERT INTO kontoplan (clientid, rakenskapid, kontonummer, kontonamn, kontogrupp) VALUES ('1', '9901', ?, ?, ?)", (1000 + n * 100).ToString(), "Konto " & n, k.Getkontogrupp((1000 + n * 100).ToString()))
        Next
        k.rakidCB.Items.Add("9901")
        k.rakidCB.SelectedItem = "9901"
        Assert.Equal("9901", rakenskapID)
        Assert.Equal(60, Konton().Count)

        k.FGCB.Checked = False
        Dim text As String = Pdf(Sub() Kor(k, "UtskriftToolStripMenuItem_Click"))
        Assert.Contains("Kontoplan", text)
        Assert.Contains("Byggnader och mark", text)
        Assert.Contains("Konto 60", text)
        Dim sidor As Integer = text.Split(ChrW(12)).Where(Function(s) s.Trim() <> "").Count()
        Assert.True(sidor >= 2)

        k.FGCB.Checked = True
        Assert.Equal({"Förhandsgranskning: " & sidor & " sidor"}, Svara(Sub() Kor(k, "UtskriftToolStripMenuItem_Click")))
    End Sub

    <Fact>
    Public Sub TitelknappenVisarGrundinfo()
        Kor(k, "Huvud_Click")
        Dim info As GrundinfoF = Application.OpenForms.OfType(Of GrundinfoF)().Single()
        Assert.Contains("Exempelföretaget AB", info.InfoL.Text)
        Assert.Contains("Räkenskapsår: 2026", info.InfoL.Text)
    End Sub
End Class
