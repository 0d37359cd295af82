''' <summary>RedrapportF on dagbok rows of two accounts (1910, 3010) over three vouchers and dates.</summary>
Public Class RedrapportTest
    Implements IDisposable

    ''' <summary>
    ''' Shared form, opened in the constructor on the seeded rows; most tests set its fields and
    ''' print through Utskrift.
    ''' </summary>
    Private ReadOnly f As RedrapportF

    Public Sub New()
        Borja()
        ' Within these rows, 1910 moves +300 in January, +500 in February and -200 in March, and
        ' 3010 mirrors it, so both order and date cut-offs can be checked.
        Sql("INSERT INTO dagbok (clientid, rakenskapid, verifnummer, datum, text, kontonummer, belopp) VALUES " &
            "('1', '2026', 701, '2026-02-10', 'Kontantförsäljning', '1910', 500), ('1', '2026', 701, '2026-02-10', 'Kontantförsäljning', '3010', -500), " &
            "('1', '2026', 702, '2026-01-15', 'Januariförsäljning', '1910', 300), ('1', '2026', 702, '2026-01-15', 'Januariförsäljning', '3010', -300), " &
            "('1', '2026', 703, '2026-03-05', 'Återköp', '3010', 200), ('1', '2026', 703, '2026-03-05', 'Återköp', '1910', -200)")
        f = New RedrapportF()
        Svara(Sub() f.Show())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The range covers every voucher the tests insert: 701 to 703, 751 to 752 and 801 to 840.
        Sql("DELETE FROM dagbok WHERE verifnummer BETWEEN 700 AND 899")
        Sql("DELETE FROM nummerserier WHERE clientid = '1' AND serienamn LIKE '%2025'")
        Sql("UPDATE kontoplan SET janbudget = NULL, febbudget = NULL, marsbudget = NULL WHERE kontonummer = '3010'")
        Svara(AddressOf Borja)
    End Sub

    ''' <summary>
    ''' Every print unchecks FGCB and checks PDFCB so Pdf gets the report text; these settings stay
    ''' on f for later prints.
    ''' </summary>
    Private Function Utskrift(ByVal knapp As String) As String
        f.FGCB.Checked = False
        f.PDFCB.Checked = True
        Return Pdf(Sub() Kor(f, knapp))
    End Function

    <Fact>
    Public Sub DagbokIVerifOchDatumordningMedSummor()
        f.DBfromTB.Text = "701"
        f.DBTomTB.Text = "703"
        Dim text As String = Utskrift("UtskriftdagbokB_Click")
        Assert.Matches("701\s+2026-02-10\s+Kontantförsäljning\s+1910\s+Kassa\s+500,00\s+3010\s+Försäljning\s+-500,00\s+702", text)
        ' The debit column adds the positive amounts 500 + 300 + 200.
        Assert.Matches("Summa\s+1 000,00\s+-1 000,00", text)
        f.DatumOrdRB.Checked = True
        ' In date order, 702 from January comes before 701 and 703.
        Assert.Matches("(?s)702\s+2026-01-15.*701\s+2026-02-10.*703", Utskrift("UtskriftdagbokB_Click"))
    End Sub

    <Fact>
    Public Sub DagbokOverFleraSidorTappatEllerUpprepatIngenRad()
        For v As Integer = 801 To 840
            Sql("INSERT INTO dagbok (clientid, rakenskapid, verifnummer, datum, text, kontonummer, belopp) VALUES " &
                "('1', '2026', ?, '2026-04-01', ?, '1910', 10), ('1', '2026', ?, '2026-04-01', ?, '3010', -10)", v, "Rad " & v, v, "Rad " & v)
        Next
        f.DBfromTB.Text = "801"
        f.DBTomTB.Text = "840"
        f.PDFCB.Checked = True
        ' FGCB has not been unchecked yet, so the only message is the page count for the 80 rows.
        Assert.Equal({"Förhandsgranskning: 2 sidor"}, Svara(Sub() Kor(f, "UtskriftdagbokB_Click")))
        Dim text As String = Utskrift("UtskriftdagbokB_Click")
        Assert.Contains("Sida: 2", text)
        For v As Integer = 801 To 840
            Assert.Single(System.Text.RegularExpressions.Regex.Matches(text, "Rad " & v & "\b"))
        Next
        Assert.True(text.IndexOf("Rad 801") < text.IndexOf("Sida: 2"))
        ' Forty vouchers of 10 give 400 on each side.
        Assert.Matches("Summa\s+400,00\s+-400,00", text)
    End Sub

    <Fact>
    Public Sub HuvudbokMedIngaendeTransaktionerOchSaldo()
        f.HBtomTB.Text = "2026-02-28"
        Dim text As String = Utskrift("UtskrifthuvudbokB_Click")
        ' 1910 opens at 1 000 and runs 1 000 + 300 = 1 300, then + 500 = 1 800; voucher 703 in
        ' March lies past the end date.
        Assert.Matches("1910\s+Kassa\s+Ingående balans\s+1 000,00\s+702\s+2026-01-15\s+Januariförsäljning\s+300,00\s+1 300,00\s+" &
                       "701\s+2026-02-10\s+Kontantförsäljning\s+500,00\s+1 800,00\s+Utgående balans\s+1 800,00", text)
        Assert.Matches("3010\s+Försäljning\s+Ingående balans\s+0,00\s+702.*\s+-300,00\s+-300,00\s+701.*-500,00\s+-800,00\s+Utgående balans\s+-800,00", text)
        ' 2081 has an opening balance but no rows and is still listed, while 2440 has neither here
        ' and is left out.
        Assert.Contains("2081", text)
        Assert.DoesNotContain("Återköp", text)
        Assert.DoesNotContain("2440", text)
    End Sub

    <Fact>
    Public Sub HuvudbokTransaktionerForKontonOchDatumMedOchUtanSaldo()
        f.HBTKontoFromTB.Text = "1910"
        f.HBTkontotomTB.Text = "1910"
        f.HBTfromTB.Text = "2026-02-01"
        f.HBTtomTB.Text = "2026-03-31"
        Dim text As String = Utskrift("UtskrHBT_Click")
        ' The opening 1 300 is 1 000 plus the 300 from January; 701 then adds 500 and 703
        ' subtracts 200.
        Assert.Matches("Ingående balans\s+1 300,00\s+701.*500,00\s+1 800,00\s+703.*-200,00\s+1 600,00\s+Utgående balans\s+1 600,00", text)
        Assert.DoesNotContain("3010", text)
        f.MedSaldoCB.Checked = False
        ' Without balances, the amount of 703 is followed directly by the closing line.
        Assert.Matches("703\s+2026-03-05\s+Återköp\s+-200,00\s+Utgående", Utskrift("UtskrHBT_Click"))
    End Sub

    <Fact>
    Public Sub DravimexListarKontonasRaderIDatumordning()
        Assert.False(f.UtskMalm.Visible)
        ' specialversion is read when a form is created, so the new form d shows UtskMalm while f
        ' did not.
        specialversion = "Dravimex"
        Dim d As New RedrapportF()
        Svara(Sub() d.Show())
        Assert.True(d.UtskMalm.Visible)
        d.HBTKontoFromTB.Text = "1910"
        d.HBTkontotomTB.Text = "3010"
        d.HBTfromTB.Text = "2026-02-01"
        d.FGCB.Checked = False
        Dim text As String = Pdf(Sub() Kor(d, "UtskMalm_Click"))
        ' Rows from 2026-02-01 appear in date order with one running total of 500, 0, 200, 0; 702
        ' from January is left out.
        Assert.Matches("2026-02-10\s+701\s+1910\s+Kontantförsäljning\s+500,00\s+500,00\s+2026-02-10\s+701\s+3010.*-500,00\s+0,00\s+" &
                       "2026-03-05\s+703\s+3010.*200,00\s+200,00\s+2026-03-05\s+703\s+1910.*-200,00\s+0,00", text)
        Assert.DoesNotContain("702", text)
    End Sub

    <Fact>
    Public Sub AnnatArGerAndraStandardvardenOchGetrakenskapID()
        ' A next1 of 5 makes the expected last voucher 4, and senast2 holds the year's start and
        ' end dates.
        Sql("REPLACE INTO nummerserier (clientid, serienamn, next1, senast2) VALUES ('1', 'Nästa verifnummer 2025', 5, '2025-01-01 2025-12-31')")
        Dim g As New RedrapportF()
        Svara(Sub() g.Show())
        Assert.Equal({"2025", "2026"}, g.rakidCB.Items.Cast(Of String)())
        Svara(Sub() g.rakidCB.Text = "2025")
        Assert.Equal("2025", rakenskapID)
        ' Choosing 2025 fills the fields from that series: the year, the last voucher, the year
        ' end, the year start and the first day of the final month.
        Assert.Equal({"2025", "4", "2025-12-31", "2025-01-01", "2025-12-01"}, {g.rakL.Text, g.DBTomTB.Text, g.BRtomTB.Text, g.HBTfromTB.Text, g.MRFromTB.Text})
        Assert.EndsWith("År:2025", g.Huvud.Text)
        Assert.Equal("2025", g.GetrakenskapID("2025-06-30"))
        Assert.Equal("2026", g.GetrakenskapID("2026-01-01"))
    End Sub

    <Fact>
    Public Sub OgiltigtDatumVarnarOchBehallerFokus()
        f.BRtomTB.Text = "2026-02-30"
        ' Moving focus away from the field holding the impossible 30 February raises the message.
        Dim sett = Svara(Sub()
                             f.BRtomTB.Focus()
                             f.RRtomTB.Focus()
                         End Sub)
        Assert.Equal({"Ogiltig datum"}, sett)
        Assert.Same(f.BRtomTB, f.ActiveControl)
    End Sub

    ''' <summary>Adds a purchase in February and a sale in January with VAT, and budgets for 3010.</summary>
    Private Sub Momsrader()
        ' Purchase 751 is 400 plus VAT of 100 against 2440; sale 752 is 1 000 plus VAT of 250 into
        ' 1930.
        Sql("INSERT INTO dagbok (clientid, rakenskapid, verifnummer, datum, text, kontonummer, belopp) VALUES " &
            "('1', '2026', 751, '2026-02-20', 'Inköp', '4010', 400), ('1', '2026', 751, '2026-02-20', 'Inköp', '2640', 100), ('1', '2026', 751, '2026-02-20', 'Inköp', '2440', -500), " &
            "('1', '2026', 752, '2026-01-20', 'Momsförsäljning', '1930', 1250), ('1', '2026', 752, '2026-01-20', 'Momsförsäljning', '3010', -1000), ('1', '2026', 752, '2026-01-20', 'Momsförsäljning', '2610', -250)")
        ' A budget of -1 000 a month gives -2 000 by the end of February.
        Sql("UPDATE kontoplan SET janbudget = -1000, febbudget = -1000, marsbudget = -1000 WHERE clientid = '1' AND rakenskapid = '2026' AND kontonummer = '3010'")
    End Sub

    <Fact>
    Public Sub BalansrakningMedGrupperTillgangarSkulderOchResultat()
        Momsrader()
        f.BRtomTB.Text = "2026-02-28"
        Dim text As String = Utskrift("UtskriftBRB_Click")
        ' 1930 opens at 49 000 and gains 1 250, so the group sums 50 000 + 2 050 = 52 050.
        Assert.Matches("Kassa och bank\s+1910\s+Kassa\s+1 000,00\s+800,00\s+1 800,00\s+1930\s+Företagskonto\s+49 000,00\s+1 250,00\s+50 250,00\s+" &
                       "Summa Kassa och bank\s+50 000,00\s+2 050,00\s+52 050,00\s+Summa tillgångar\s+50 000,00\s+2 050,00\s+52 050,00", text)
        Assert.Matches("2610\s+Utgående moms 25 %\s+0,00\s+-250,00\s+-250,00\s+2640.*\s+Summa Moms och särskilda punktskatter\s+0,00\s+-150,00\s+-150,00", text)
        ' Liabilities change by -250 + 100 - 500 = -650. The result accounts sum to -1 800 + 400 =
        ' -1 400, shown with reversed sign as 1 400, which balances 2 050 against -650.
        Assert.Matches("Summa eget kapital och skulder\s+-50 000,00\s+-650,00\s+-50 650,00\s+Beräknat resultat\s+0,00\s+1 400,00\s+1 400,00", text)
        Assert.DoesNotContain("3010", text)
    End Sub

    <Fact>
    Public Sub ResultatrakningUtanNollkonton()
        Momsrader()
        f.RRtomTB.Text = "2026-01-31"
        Dim text As String = Utskrift("UtskriftRRTB_Click")
        ' January gives 3010 -300 - 1 000 = -1 300; 4010 has nothing until February and is
        ' omitted.
        Assert.Matches("3010\s+Försäljning\s+-1 300,00\s+Summa Rörelsens inkomster/intäkter\s+-1 300,00\s+Resultat\s+-1 300,00", text)
        Assert.DoesNotContain("4010", text)
    End Sub

    <Fact>
    Public Sub MomsrapportForPerioden()
        Momsrader()
        f.MRFromTB.Text = "2026-01-01"
        f.MRTomTB.Text = "2026-02-28"
        Dim text As String = Utskrift("UtskriftMRB_Click")
        ' Only the VAT accounts are printed, giving -250 + 100 = -150; 2440 is left out.
        Assert.Matches("2610\s+Utgående moms 25 %\s+-250,00\s+2640\s+Ingående moms\s+100,00\s+Summa Moms och särskilda punktskatter\s+-150,00\s+Moms att betala\s+-150,00", text)
        Assert.DoesNotContain("2440", text)
    End Sub

    <Fact>
    Public Sub ResultatjamforelseIEnTillTreKolumner()
        Momsrader()
        f.Kol1TB.Text = "2026-02-28"
        ' Column one to the end of February is 3010 at -1 800 plus 4010 at 400.
        Assert.Matches("Resultat +-1 400,00\n", Utskrift("ResultatJamB_Click"))
        f.Kol2BudgetRB.Checked = True
        f.Kol2TB.Text = "2026-02-28"
        f.Kol3DifRB.Checked = True
        Dim text As String = Utskrift("ResultatJamB_Click")
        ' Column three is column one minus column two: -1 800 - (-2 000) = 200, and 400 - 0 = 400.
        Assert.Matches("3010\s+Försäljning\s+-1 800,00\s+-2 000,00\s+200,00\s+Summa[^\n]*\s+[^\n]*\s+4010\s+Inköp varor\s+400,00\s+0,00\s+400,00", text)
        Assert.Matches("Resultat\s+-1 400,00\s+-2 000,00\s+600,00", text)
        f.Kol1PeriodRB.Checked = True
        f.Kol2PeriodRB.Checked = True
        f.Kol2TB.Text = "2026-01-15"
        f.Kol3SaldoRB.Checked = True
        f.Kol3TB.Text = "2026-03-31"
        ' Period columns cover the month of their date: February gives -500 + 400 = -100, and all
        ' of January gives -1 300 even with the date 2026-01-15. The balance to March adds the 200
        ' from 703 to -1 400, giving -1 200.
        Assert.Matches("Resultat\s+-100,00\s+-1 300,00\s+-1 200,00", Utskrift("ResultatJamB_Click"))
    End Sub
End Class
