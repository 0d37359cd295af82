''' <summary>
''' Creates fiscal year 2099 through the form and checks that the chart of accounts is copied with
''' its opening balances and that two numbering series start at 1. Dispose deletes the 2099 rows.
''' </summary>
Public Class SkapaRakenskapArTest
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Sql("DELETE FROM kontoplan WHERE clientid = '1' AND rakenskapid = '2099'")
        Sql("DELETE FROM nummerserier WHERE clientid = '1' AND serienamn LIKE '%2099'")
        Borja()
    End Sub

    <Fact>
    Public Sub KopierarKontoplanenOchSkaparNummerserierna()
        Borja()
        Dim f As New SkapaRakenskapArF()
        f.Show()
        f.RAKIDTB.Text = "2099"
        f.FromTB.Text = "2099-01-01"
        f.TOMTB.Text = "2099-12-31"
        Kor(f, "SkapaB_Click")
        ' A second run must leave the counts below unchanged, with no duplicate rows.
        Kor(f, "SkapaB_Click")
        Assert.Equal(8L, CLng(Sql("SELECT COUNT(*) FROM kontoplan WHERE clientid = '1' AND rakenskapid = '2099'")))
        Assert.Equal(-50000D, CDec(Sql("SELECT ingaendebalans FROM kontoplan WHERE clientid = '1' AND rakenskapid = '2099' AND kontonummer = '2081'")))
        Assert.Equal(2L, CLng(Sql("SELECT COUNT(*) FROM nummerserier WHERE clientid = '1' AND senast2 = '2099-01-01 2099-12-31' AND next1 = 1")))

        Dim k As New KontoplanF()
        k.Show()
        ' The account plan form then offers the new year.
        Assert.Contains("2099", k.rakidCB.Items.Cast(Of String)())
    End Sub
End Class
