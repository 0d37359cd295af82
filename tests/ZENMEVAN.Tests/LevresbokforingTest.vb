''' <summary>
''' Tests the supplier-invoice booking print on levdagbok rows, where vouchers 901 and 902 fall in
''' March and 903 in April. The first test prints March and checks the account sums and voucher
''' list. It also checks that the printed rows are marked as booked and drop out of later prints
''' unless BetaladeLastaCB is checked. The second test checks a specification spanning two pages.
''' Dispose removes all test vouchers.
''' </summary>
Public Class LevresbokforingTest
    Implements IDisposable

    Public Sub New()
        Borja()
        ' The March sums are 800 + 400 = 1 200 for 4010 and -1 000 - 400 = -1 400 for 2440;
        ' voucher 903 lies outside the range.
        Sql("INSERT INTO levdagbok (clientid, verifnummer, datum, text, kontonummer, belopp, mytimestamp) VALUES " &
            "('1', 901, '2026-03-02', 'Faktura Alfa', '4010', 800, 't1'), ('1', 901, '2026-03-02', 'Faktura Alfa', '2640', 200, 't2'), ('1', 901, '2026-03-02', 'Faktura Alfa', '2440', -1000, 't3'), " &
            "('1', 902, '2026-03-20', 'Faktura Beta', '4010', 400, 't4'), ('1', 902, '2026-03-20', 'Faktura Beta', '2440', -400, 't5'), " &
            "('1', 903, '2026-04-02', 'Utanför', '4010', 77, 't6')")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Sql("DELETE FROM levdagbok WHERE verifnummer IN (901, 902, 903, 911, 912)")
        Borja()
    End Sub

    <Fact>
    Public Sub SkriverSummorOchSpecifikationOchLaserPostenEfterOK()
        Dim f As New LevresbokforingF()
        f.Show()
        f.FromTB.Text = "2026-03-01"
        f.TomTB.Text = "2026-03-31"
        f.FGCB.Checked = False
        Dim text As String = Pdf(Sub() Kor(f, "UtskriftlevresbokB_Click"))
        Assert.Contains("Bokföringsorder", text)
        Assert.Matches("4010\s+Inköp varor\s+1 200,00", text)
        Assert.Matches("2440\s+Leverantörsskulder\s+-1 400,00", text)
        Assert.Matches("902\s+2026-03-20\s+Faktura Beta", text)
        Assert.DoesNotContain("Utanför", text)
        ' Only the five March rows are marked; the row of voucher 903 stays unbooked.
        Assert.Equal(5, Sql("SELECT COUNT(*) FROM levdagbok WHERE bokfort = 'Bokfört' AND verifnummer IN (901, 902, 903)"))

        Assert.DoesNotContain("Faktura Beta", Pdf(Sub() Kor(f, "UtskriftlevresbokB_Click"), DialogResult.Cancel))
        f.BetaladeLastaCB.Checked = True
        Assert.Contains("Faktura Beta", Pdf(Sub() Kor(f, "UtskriftlevresbokB_Click"), DialogResult.Cancel))
    End Sub

    <Fact>
    Public Sub SpecifikationOverTvaSidorTarVarjeRadEnGangOchStangerSinaAnslutningar()
        ' Voucher 911 runs onto a second page, and voucher 912 after it has older time stamps.
        For n As Integer = 100 To 169
            Sql("INSERT INTO levdagbok (clientid, verifnummer, datum, text, kontonummer, belopp, mytimestamp) VALUES ('1', 911, '2026-05-04', 'Faktura Gamma', '4010', 1, ?)", "v" & n)
        Next
        Sql("INSERT INTO levdagbok (clientid, verifnummer, datum, text, kontonummer, belopp, mytimestamp) VALUES ('1', 912, '2026-05-05', 'Faktura Delta', '2440', -70, 'u1')")
        Dim f As New LevresbokforingF()
        f.Show()
        f.FromTB.Text = "2026-05-01"
        f.TomTB.Text = "2026-05-31"
        f.FGCB.Checked = False
        ' Pending finalizers run before the baseline count, so connections awaiting finalization
        ' do not distort the comparison.
        GC.Collect()
        GC.WaitForPendingFinalizers()
        Dim anslutningar As Object = Sql("SELECT COUNT(*) FROM information_schema.PROCESSLIST")
        Dim text As String = Pdf(Sub() Kor(f, "UtskriftlevresbokB_Click"), DialogResult.Cancel)
        ' An unchanged count shows the print closed every connection it opened.
        Assert.Equal(anslutningar, Sql("SELECT COUNT(*) FROM information_schema.PROCESSLIST"))
        ' Form feeds separate the pages, and at least two pages must carry text.
        Assert.True(text.Split(ChrW(12)).Where(Function(s) s.Trim() <> "").Count() >= 2)
        ' Seventy rows of 1,00 each, every one printed exactly once across the page break.
        Assert.Equal(70, System.Text.RegularExpressions.Regex.Matches(text, "4010\s+Inköp varor\s+1,00").Count)
        Assert.Matches("912\s+2026-05-05\s+Faktura Delta", text)
    End Sub
End Class
