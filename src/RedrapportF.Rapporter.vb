' Builds and prints the accounting reports of the current client and fiscal year: journal, general
' ledger, ledger transactions, balance sheet, income statement, VAT report and a result
' comparison. A print button stores the report name in utskrifttyp, chooses the PDF or standard
' printer, and then either opens the preview or prints directly. The document's PrintPage handler
' passes Skrivsida a function that builds the report lines. Skrivsida builds them once on page one
' and then draws them page by page, tracking its place in the shared fields startpunkt and pagenr.
' The builders read data through Hamta and Kontosummor, and Grupper leaves its totals in resultat,
' resultat2 and resultat3 for the caller to read right after the call. Arsvarden must run after
' every change of rakenskapID so the default dates and ranges follow the chosen year.
Partial Public Class RedrapportF
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Keeps focus in the ledger end date while datumkoll returns "Ogilltig" for its text.
    ''' </summary>
    Public Sub HBtomTB_LostFocus(sender As Object, e As System.EventArgs) Handles HBtomTB.LostFocus
        If datumkoll(Me.HBtomTB.Text) = "Ogilltig" Then
            MessageBox.Show("Ogiltig datum")
            Me.HBtomTB.Focus()
            Me.BringToFront()
        End If
    End Sub

    Private Sub HBtomTB_TextChanged(sender As Object, e As EventArgs) Handles HBtomTB.TextChanged

    End Sub

    Private Sub RedrapportF_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        'Skall sätta formen och textinnehåll mm
        Dim screen As System.Drawing.Rectangle
        screen = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea
        Dim i As Integer = 0
        ' Centres the form in the primary screen's working area; for example, a working area 1000
        ' pixels wide and a form 600 wide give Left = 200.
        Me.Top = (screen.Height / 2) - (Me.Height / 2)
        Me.Left = (screen.Width / 2) - (Me.Width / 2)

        Getrakid()

        ReadClientfil(sokvag & KlientID & ".cfg")

        Me.Ver.Text = "Version: " & vernr
        Me.Huvud.Text = Prognamn & " - Redovisningsrapporter"
        Me.datum.Text = today
        Me.KlientIdl.Text = "KlientID:" & KlientID
        Me.odbcsource.Text = "ODBCsource:" & odbcsourcer
        Me.databas.Text = "Databasnamn:" & databasnamn
        Me.Gnamn.Text = Firmanamn

        ' Fills the year list from rid until the first entry of length one or less.
        While Len(rid(i)) > 1
            rakidCB.Items.Add(rid(i))
            i += 1
        End While
        rakidCB.Text = rakenskapID
        Arsvarden()
        HBTKontoFromTB.Text = "1910"
        HBTkontotomTB.Text = "1940"

        'Dessa variabler måste läsas in varje gång man går in för att uppdatera med klient mm.
        vtimestamp = ""
        vkonto = ""
        rkontogruppC = ""

        ' The extra transaction list button is shown only when specialversion is "Dravimex".
        If specialversion = "Dravimex" Then
            UtskMalm.Visible = True
        Else
            UtskMalm.Visible = False
        End If

    End Sub

    ''' <summary>Sets what the chosen fiscal year rakenskapID gives: its label, the title, the last voucher
    ''' number and the default dates.</summary>
    Private Sub Arsvarden()
        rakL.Text = rakenskapID
        rakenskapID = rakL.Text

        ' One less than the year's next voucher number from getnummer gives the last voucher,
        ' which becomes the default top of the journal range; the range starts at 1.
        DBTomTB.Text = getnummer("Kolla", "Nästa verifnummer " & rakenskapID) - 1

        Huvud.Text = Prognamn & " - Redovisningsrapporter År:" & rakenskapID
        Dim idag As String

        idag = today
        ' Caps every default end date at the fiscal year's end, so a year that has ended defaults
        ' to its last day instead of today.
        If idag > yearend Then idag = yearend
        HBtomTB.Text = idag
        BRtomTB.Text = idag
        RRtomTB.Text = idag
        DBfromTB.Text = 1
        Kol1TB.Text = idag
        Kol2TB.Text = idag
        Kol3TB.Text = idag

        ' The month report starts on day 01 of idag's month: the first eight characters of the
        ' date, for example "yyyy-MM-", followed by "01".
        MRFromTB.Text = Microsoft.VisualBasic.Left(idag, 8) & "01"
        MRTomTB.Text = idag
        HBTfromTB.Text = yearbegin
        HBTtomTB.Text = idag
    End Sub

    Private Sub UtskriftdagbokB_Click(sender As System.Object, e As System.EventArgs) Handles UtskriftdagbokB.Click
        ' Skriver ut dagboken


        vverifnr = ""
        utskrifttyp = "Dagbok"
        ' The checkbox picks the PDF printer or the standard printer by name for this document.
        If PDFCB.Checked Then
            PrintDocument1.PrinterSettings.PrinterName = pdfpr
        Else
            PrintDocument1.PrinterSettings.PrinterName = standardpr
        End If
        If FGCB.CheckState = CheckState.Checked Then

            'Visa förhandsgranskning Printdialogen

            PrintPreviewDialog1.WindowState = FormWindowState.Maximized
            PrintPreviewDialog1.Document = PrintDocument1
            PrintPreviewDialog1.ShowDialog()
        Else
            ' A direct print sends one copy; tillskrivaren gets the document before Print starts
            ' the PrintPage calls.
            PrintDocument1.PrinterSettings.Copies = 1
            tillskrivaren(PrintDocument1)
            PrintDocument1.Print()
        End If
        ' Print and the modal preview both return only after the pages are done, so the account
        ' that Dagbokrader left in vkonto is cleared afterwards.
        vkonto = ""
    End Sub


    Private Sub AvslutaK_Click(sender As Object, e As EventArgs) Handles AvslutaK.Click
        Me.Close()
    End Sub

    Private Sub Huvud_Click(sender As Object, e As EventArgs) Handles Huvud.Click
        GrundinfoF.Show()
        GrundinfoF.BringToFront()
    End Sub

    Private Sub BRtomTB_LostFocus(sender As Object, e As EventArgs) Handles BRtomTB.LostFocus
        If datumkoll(BRtomTB.Text) = "Ogilltig" Then
            MessageBox.Show("Ogiltig datum")
            BRtomTB.Focus()
            BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' A different year changes the title, the voucher range and all default dates, so Arsvarden
    ''' refreshes them.
    ''' </summary>
    Private Sub rakidCB_SelectedIndexChanged(sender As Object, e As EventArgs) Handles rakidCB.SelectedIndexChanged
        rakenskapID = rakidCB.Text
        Arsvarden()
    End Sub

    Private Sub DatumOrdRB_CheckedChanged(sender As Object, e As EventArgs) Handles DatumOrdRB.CheckedChanged

    End Sub

    Private Sub HBTKontoFromTB_TextChanged(sender As Object, e As EventArgs) Handles HBTKontoFromTB.TextChanged

    End Sub

    Private Sub HBTfromTB_TextChanged(sender As Object, e As EventArgs) Handles HBTfromTB.TextChanged

    End Sub

    Private Sub RRtomTB_TextChanged(sender As Object, e As EventArgs) Handles RRtomTB.TextChanged

    End Sub

    Private Sub UtskrifthuvudbokB_Click(sender As Object, e As EventArgs) Handles UtskrifthuvudbokB.Click
        ' PrintDocument6 serves three reports; its PrintPage handler uses utskrifttyp to pick
        ' which one to build.
        Utskrift("Huvudbok", PrintDocument6)
    End Sub

    Private Sub UtskrHBT_Click(sender As Object, e As EventArgs) Handles UtskrHBT.Click
        Utskrift("Huvudbok transaktioner", PrintDocument6)
    End Sub

    Private Sub UtskMalm_Click(sender As Object, e As EventArgs) Handles UtskMalm.Click
        Utskrift("Dravimex", PrintDocument6)
    End Sub

    ''' <summary>Prints doc as UtskriftdagbokB does: to the PDF or the standard printer, with or without
    ''' preview. The fiscal year's dates are read again first, as other forms move them.</summary>
    Private Sub Utskrift(ByVal typ As String, ByVal doc As Printing.PrintDocument)
        utskrifttyp = typ
        getnummer("Kolla", "Nästa verifnummer " & rakenskapID)
        If PDFCB.Checked Then
            doc.PrinterSettings.PrinterName = pdfpr
        Else
            doc.PrinterSettings.PrinterName = standardpr
        End If
        ' In the preview, PrintPage runs while the dialog renders the pages, and it runs again if
        ' the user prints from the dialog; Skrivsida's reset after the last page lets each run
        ' start from the top.
        If FGCB.CheckState = CheckState.Checked Then
            PrintPreviewDialog1.WindowState = FormWindowState.Maximized
            PrintPreviewDialog1.Document = doc
            PrintPreviewDialog1.ShowDialog()
        Else
            doc.PrinterSettings.Copies = 1
            tillskrivaren(doc)
            doc.Print()
        End If
    End Sub

    Private Sub PrintDocument1_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Skrivsida(e, PrintDocument1, "Dagbok", "Verifikationer " & DBfromTB.Text & " - " & DBTomTB.Text, AddressOf Dagbokrader)
    End Sub

    Private Sub PrintDocument6_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles PrintDocument6.PrintPage
        If utskrifttyp = "Huvudbok" Then
            ' The full general ledger covers every account from "0" to "9999", from the year's
            ' start to the ledger end date.
            Skrivsida(e, PrintDocument6, utskrifttyp, yearbegin & " - " & HBtomTB.Text, Function() Huvudbokrader("0", "9999", yearbegin, HBtomTB.Text))
        ElseIf utskrifttyp = "Huvudbok transaktioner" Then
            Skrivsida(e, PrintDocument6, utskrifttyp, HBTfromTB.Text & " - " & HBTtomTB.Text, Function() Huvudbokrader(HBTKontoFromTB.Text, HBTkontotomTB.Text, HBTfromTB.Text, HBTtomTB.Text))
        Else
            Skrivsida(e, PrintDocument6, utskrifttyp, HBTfromTB.Text & " - " & HBTtomTB.Text, AddressOf Dravimexrader)
        End If
    End Sub

    ''' <summary>The lines of the print that is running, built on its first page.</summary>
    Private utskriftsrader As List(Of Object())

    ''' <summary>Prints one page: the heading, then the lines from startpunkt on until the foot. A line is
    ''' its font followed by x positions and texts; bygg makes them on the first page. The next page goes
    ''' on where this one stopped; after the last page the state is reset, so the next print starts from
    ''' the top.</summary>
    Private Sub Skrivsida(ByVal e As Printing.PrintPageEventArgs, ByVal doc As Printing.PrintDocument, ByVal rubrik As String, ByVal period As String, ByVal bygg As Func(Of List(Of Object())))
        sidskala(e, doc)
        pagenr = pagenr + 1
        ' The lines are built once per print, on its first page; later pages read the same list
        ' from startpunkt on.
        If pagenr = 1 Then utskriftsrader = bygg()
        y = 8
        e.Graphics.DrawString(Firmanamn, LargeFontB, BlackBrush, 40, y)
        e.Graphics.DrawString(rubrik, LargeFontB, BlackBrush, 480, y)
        y = y + 22
        e.Graphics.DrawString("Period: " & period, SmallFontB, BlackBrush, 40, y)
        e.Graphics.DrawString("Datum: " & today, SmallFontR, BlackBrush, 480, y)
        e.Graphics.DrawString("Sida: " & pagenr, SmallFontR, BlackBrush, 700, y)
        y = 60
        e.Graphics.DrawLine(blackPen, 40, y, 780, y)
        y = y + 8
        ' Lines start at y = 68 and step by 16, and a page breaks once y passes 1060, so a page
        ' holds 63 lines (68 + 16 × 62 = 1060).
        While startpunkt < utskriftsrader.Count
            If y > 1060 Then
                e.HasMorePages = True
                Exit Sub
            End If
            ' Index 0 of a line is its font and the rest are pairs; for each pair, x is the
            ' position and x + 1 is the text drawn there.
            For x = 1 To utskriftsrader(startpunkt).Length - 1 Step 2
                e.Graphics.DrawString(utskriftsrader(startpunkt)(x + 1), utskriftsrader(startpunkt)(0), BlackBrush, utskriftsrader(startpunkt)(x), y)
            Next
            y = y + 16
            startpunkt = startpunkt + 1
        End While
        ' After the last line, startpunkt and pagenr go back to 0, so the next print builds its
        ' lines anew.
        e.HasMorePages = False
        startpunkt = 0
        pagenr = 0
    End Sub

    Private Function Belopp(ByVal summa As Double) As String
        ' Formats with thousands grouping and two decimals, for example 1234.5 as "1,234.50"; the
        ' separators follow the current culture.
        Return rightpad(Format(summa, "##,###,##0.00"))
    End Function

    ''' <summary>A line of texts (x, text, …) with the amount in the debet column when positive, in the
    ''' kredit column otherwise.</summary>
    Private Function Debetkredit(ByVal font As Font, ByVal summa As Double, ByVal ParamArray texter() As Object) As Object()
        ' The amount goes at x 430 if it is above zero and at x 530 otherwise, so a zero amount
        ' lands in the kredit column; for example, -250 is printed at 530.
        Return New Object() {font}.Concat(texter).Concat({If(summa > 0, 430, 530), Belopp(summa)}).ToArray()
    End Function

    ''' <summary>The rows of a query with ? parameters on the program's database.</summary>
    Private Function Hamta(ByVal sql As String, ByVal ParamArray varden() As Object) As DataTable
        Dim tabell As New DataTable
        Using connection As Odbc.OdbcConnection = Anslutning()
            Dim query As New Odbc.OdbcCommand(sql, connection)
            For Each varde As Object In varden
                ' ODBC binds "?" markers by position, so the values must come in the order of the
                ' markers in sql; "& """ also turns Nothing into an empty string.
                query.Parameters.AddWithValue("?", varde & "")
            Next
            ' Fill opens the closed connection for the query and closes it again; the Using block
            ' then disposes it.
            Call New Odbc.OdbcDataAdapter(query).Fill(tabell)
        End Using
        Return tabell
    End Function

    ''' <summary>The accounts kontofrom to kontotom of the fiscal year's chart, each with summa, the sum
    ''' of its rows in dagbok dated datumfrom to datumtom.</summary>
    Private Function Kontosummor(ByVal kontofrom As String, ByVal kontotom As String, ByVal datumfrom As String, ByVal datumtom As String) As DataTable
        ' The sum is a subquery with IFNULL, so each account in the range appears once, with 0
        ' when it has no rows. Huvudbokrader passes an empty start date to sum all rows before its
        ' period.
        Return Hamta("SELECT k.*, (SELECT IFNULL(SUM(d.belopp), 0) FROM dagbok d WHERE d.clientid = k.clientid AND d.rakenskapid = k.rakenskapid" &
                     " AND d.kontonummer = k.kontonummer AND d.datum >= ? AND d.datum <= ?) AS summa FROM kontoplan k" &
                     " WHERE k.clientid = ? AND k.rakenskapid = ? AND k.kontonummer >= ? AND k.kontonummer <= ? ORDER BY k.kontonummer",
                     datumfrom, datumtom, KlientID, rakenskapID, kontofrom, kontotom)
    End Function

    Private Function Dagbokrader() As List(Of Object())
        Dim rader As New List(Of Object())
        ' The running totals and the current voucher are reset here because they are fields shared
        ' with other builders.
        currentverif = ""
        summadebet = 0
        summakredit = 0
        For Each rad As DataRow In Hamta("SELECT * FROM dagbok WHERE clientid = ? AND rakenskapid = ? AND verifnummer >= ? AND verifnummer <= ? ORDER BY " &
                                         If(DatumOrdRB.Checked, "datum, ", "") & "verifnummer, id", KlientID, rakenskapID, DBfromTB.Text, DBTomTB.Text).Rows
            vverifnr = rad("verifnummer").ToString()
            ' Rows come grouped by voucher, so a heading with the number, date and text is written
            ' only when verifnummer changes.
            If vverifnr <> currentverif Then
                rader.Add({SmallFontB, 40, vverifnr, 90, nullhantering(rad("datum"), "S"), 170, nullhantering(rad("text"), "S")})
                currentverif = vverifnr
            End If
            vkonto = nullhantering(rad("kontonummer"), "S")
            radbelopp = nullhantering(rad("belopp"), "T")
            ' Positive amounts add to the debet total and the others to the kredit total, rounded
            ' by avrund100 at each step.
            If radbelopp > 0 Then summadebet = avrund100(summadebet + radbelopp) Else summakredit = avrund100(summakredit + radbelopp)
            rader.Add(Debetkredit(SmallFontR, radbelopp, 90, vkonto, 150, getkontot(vkonto)))
        Next
        ' The footer shows both totals; the kredit total stays negative, as summed.
        rader.Add({SmallFontB, 150, "Summa", 430, Belopp(summadebet), 530, Belopp(summakredit)})
        Return rader
    End Function

    ''' <summary>Per account with a balance at datumfrom or a row dated datumfrom to datumtom: that
    ''' balance, the rows (with the running balance when MedSaldoCB is checked) and the closing balance.</summary>
    Private Function Huvudbokrader(ByVal kontofrom As String, ByVal kontotom As String, ByVal datumfrom As String, ByVal datumtom As String) As List(Of Object())
        Dim rader As New List(Of Object())
        ' The opening balance is ingaendebalans plus the rows before the period, summed up to the
        ' day before datumfrom; for example, 1000 plus -200 gives 800.
        For Each konto As DataRow In Kontosummor(kontofrom, kontotom, "", CDate(datumfrom).AddDays(-1).ToString("yyyy-MM-dd")).Rows
            currentkonto = konto("kontonummer")
            senastsaldo = avrund100(nullhantering(konto("ingaendebalans"), "T") + nullhantering(konto("summa"), "T"))
            Dim transaktioner As DataTable = Hamta("SELECT * FROM dagbok WHERE clientid = ? AND rakenskapid = ? AND kontonummer = ? AND datum >= ? AND datum <= ?" &
                                                   " ORDER BY datum, verifnummer, id", KlientID, rakenskapID, currentkonto, datumfrom, datumtom)
            ' An account with a zero opening balance and no rows in the period is left out
            ' entirely.
            If senastsaldo = 0 And transaktioner.Rows.Count = 0 Then Continue For
            rader.Add({SmallFontB, 40, currentkonto, 90, getkontot(currentkonto)})
            rader.Add(Debetkredit(SmallFontR, senastsaldo, 60, "Ingående balans"))
            For Each rad As DataRow In transaktioner.Rows
                saldo = nullhantering(rad("belopp"), "T")
                ' Each row moves the running balance; for example, 800 followed by a row of -300
                ' shows 500, and the last value is also the closing balance.
                senastsaldo = avrund100(senastsaldo + saldo)
                rader.Add(Debetkredit(SmallFontR, saldo, 60, rad("verifnummer").ToString(), 110, nullhantering(rad("datum"), "S"), 190,
                                      nullhantering(rad("text"), "S"), 630, If(MedSaldoCB.Checked, Belopp(senastsaldo), "")))
            Next
            rader.Add(Debetkredit(SmallFontB, senastsaldo, 60, "Utgående balans"))
        Next
        Return rader
    End Function

    ''' <summary>The rows of the accounts and dates of UtskrHBT as one list in date order.</summary>
    Private Function Dravimexrader() As List(Of Object())
        Dim rader As New List(Of Object())
        ' This list runs one balance over every account in the range, starting from 0 and not from
        ' any opening balance.
        senastsaldo = 0
        For Each rad As DataRow In Hamta("SELECT * FROM dagbok WHERE clientid = ? AND rakenskapid = ? AND kontonummer >= ? AND kontonummer <= ? AND datum >= ?" &
                                         " AND datum <= ? ORDER BY datum, verifnummer, id", KlientID, rakenskapID, HBTKontoFromTB.Text, HBTkontotomTB.Text, HBTfromTB.Text, HBTtomTB.Text).Rows
            saldo = nullhantering(rad("belopp"), "T")
            senastsaldo = avrund100(senastsaldo + saldo)
            rader.Add(Debetkredit(SmallFontR, saldo, 40, nullhantering(rad("datum"), "S"), 110, rad("verifnummer").ToString(), 160, nullhantering(rad("kontonummer"), "S"),
                                  210, nullhantering(rad("text"), "S"), 630, If(MedSaldoCB.Checked, Belopp(senastsaldo), "")))
        Next
        Return rader
    End Function

    Private Sub UtskriftBRB_Click(sender As Object, e As EventArgs) Handles UtskriftBRB.Click
        Utskrift("Balansräkning", PrintDocument3)
    End Sub

    Private Sub UtskriftRRTB_Click(sender As Object, e As EventArgs) Handles UtskriftRRTB.Click
        Utskrift("Resultaträkning", PrintDocument4)
    End Sub

    Private Sub UtskriftMRB_Click(sender As Object, e As EventArgs) Handles UtskriftMRB.Click
        Utskrift("Momsrapport", PrintDocument5)
    End Sub

    Private Sub ResultatJamB_Click(sender As Object, e As EventArgs) Handles ResultatJamB.Click
        Utskrift("Resultatjämförelse", PrintDocument2)
    End Sub

    Private Sub PrintDocument3_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles PrintDocument3.PrintPage
        Skrivsida(e, PrintDocument3, utskrifttyp, yearbegin & " - " & BRtomTB.Text, AddressOf Balansrader)
    End Sub

    Private Sub PrintDocument4_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles PrintDocument4.PrintPage
        Skrivsida(e, PrintDocument4, utskrifttyp, yearbegin & " - " & RRtomTB.Text, AddressOf Resultatrader)
    End Sub

    Private Sub PrintDocument5_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles PrintDocument5.PrintPage
        Skrivsida(e, PrintDocument5, utskrifttyp, MRFromTB.Text & " - " & MRTomTB.Text, AddressOf Momsrader)
    End Sub

    Private Sub PrintDocument2_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles PrintDocument2.PrintPage
        Skrivsida(e, PrintDocument2, utskrifttyp, yearbegin & " - " & Kol1TB.Text, AddressOf Jamforelserader)
    End Sub

    Private Function Balansrader() As List(Of Object())
        Dim rader As New List(Of Object())
        Dim tillgangar As Double() = Nothing
        ' Column headings line up with Kolumnrad's amount columns at x 380, 500 and 620.
        rader.Add({SmallFontB, 380, "Ingående balans", 500, "Förändring", 620, "Utgående balans"})
        For Each del As String In {"1", "2"}
            ' Part "1" covers accounts "1000" to "1999" and part "2" covers "2000" to "2999", each
            ' summed from the year's start to the balance sheet date.
            Dim konton As DataTable = Kontosummor(del & "000", del & "999", yearbegin, BRtomTB.Text)
            Grupper(rader, konton, 3, Function(i)
                                          KPingaendbalans = nullhantering(konton.Rows(i)("ingaendebalans"), "T")
                                          KPutgaende = avrund100(KPingaendbalans + nullhantering(konton.Rows(i)("summa"), "T"))
                                          ' The three columns are the opening balance, the year's
                                          ' change and the closing balance; for example, 1000,
                                          ' then 250, then 1250.
                                          Return New Double() {KPingaendbalans, avrund100(KPutgaende - KPingaendbalans), KPutgaende}
                                      End Function)
            rader.Add(Kolumnrad(SmallFontB, {resultat, resultat2, resultat3}, 3, 40, If(del = "1", "Summa tillgångar", "Summa eget kapital och skulder")))
            ' The asset totals are saved before the second Grupper call resets resultat, resultat2
            ' and resultat3 for part 2.
            If del = "1" Then tillgangar = {resultat, resultat2, resultat3}
        Next
        ' The computed result adds the assets to equity and liabilities column by column; for
        ' example, assets of 1250 and -1000 give 250.
        rader.Add(Kolumnrad(SmallFontB, {avrund100(tillgangar(0) + resultat), avrund100(tillgangar(1) + resultat2), avrund100(tillgangar(2) + resultat3)}, 3, 40, "Beräknat resultat"))
        Return rader
    End Function

    Private Function Resultatrader() As List(Of Object())
        Dim rader As New List(Of Object())
        Dim konton As DataTable = Kontosummor("3000", "9999", yearbegin, RRtomTB.Text)
        ' Accounts 3000 to 9999 get one column: their sum from the year's start to the income
        ' statement date.
        Grupper(rader, konton, 1, Function(i) New Double() {nullhantering(konton.Rows(i)("summa"), "T")})
        rader.Add(Kolumnrad(SmallFontB, {resultat}, 1, 40, "Resultat"))
        Return rader
    End Function

    Private Function Momsrader() As List(Of Object())
        Dim rader As New List(Of Object())
        Dim konton As DataTable = Kontosummor("2600", "2699", MRFromTB.Text, MRTomTB.Text)
        Grupper(rader, konton, 1, Function(i) New Double() {nullhantering(konton.Rows(i)("summa"), "T")})
        ' A negative VAT total is printed as owed and any other total as refundable.
        rader.Add(Kolumnrad(SmallFontB, {resultat}, 1, 40, If(resultat < 0, "Moms att betala", "Moms att få tillbaka")))
        Return rader
    End Function

    Private Function Jamforelserader() As List(Of Object())
        Dim rader As New List(Of Object())
        ' konton gives the list of accounts, their groups and the budget columns; the amounts
        ' shown come from Kolumnvarden, not from its summa.
        Dim konton As DataTable = Kontosummor("3000", "9999", "", "")
        Dim typ As String = If(Kol1PeriodRB.Checked, "Period", "Saldo t.o.m.")
        ' Column 1 is always shown, as a month ("Period") or as a year-to-date sum ("Saldo
        ' t.o.m.").
        Dim kolumner As New List(Of Double()) From {Kolumnvarden(konton, typ, Kol1TB.Text)}
        Dim rubriker As New List(Of Object) From {SmallFontB, 380, typ}
        Dim datumrad As New List(Of Object) From {SmallFontB, 380, Kol1TB.Text}
        If Not Kol2IngetRB.Checked Then
            ' Column 2 can be left out, and it is the only column that offers the budget.
            typ = If(Kol2SaldoRB.Checked, "Saldo t.o.m.", If(Kol2PeriodRB.Checked, "Period", "Budget t.o.m."))
            kolumner.Add(Kolumnvarden(konton, typ, Kol2TB.Text))
            rubriker.AddRange({500, typ})
            datumrad.AddRange({500, Kol2TB.Text})
        End If
        If Kol3DifRB.Checked Then
            ' The difference is column 1 minus column 2, or minus zeros when column 2 is off; for
            ' example, 500 and 300 give 200.
            Dim kolumn2 As Double() = If(kolumner.Count > 1, kolumner(1), New Double(konton.Rows.Count - 1) {})
            kolumner.Add(kolumner(0).Select(Function(v, i) CDbl(avrund100(v - kolumn2(i)))).ToArray())
            ' Each column that is present takes the next 120-pixel slot after 380; the difference
            ' column gets no date under its heading.
            rubriker.AddRange({380 + 120 * (kolumner.Count - 1), "Differens"})
        ElseIf Not Kol3IngetRB.Checked Then
            typ = If(Kol3SaldoRB.Checked, "Saldo t.o.m.", "Period")
            kolumner.Add(Kolumnvarden(konton, typ, Kol3TB.Text))
            rubriker.AddRange({380 + 120 * (kolumner.Count - 1), typ})
            datumrad.AddRange({380 + 120 * (kolumner.Count - 1), Kol3TB.Text})
        End If
        rader.Add(rubriker.ToArray())
        rader.Add(datumrad.ToArray())
        ' Grupper gets, for account i, the i-th value of each column in order.
        Grupper(rader, konton, kolumner.Count, Function(i) kolumner.Select(Function(k) k(i)).ToArray())
        rader.Add(Kolumnrad(SmallFontB, {resultat, resultat2, resultat3}, kolumner.Count, 40, "Resultat"))
        Return rader
    End Function

    ''' <summary>Per account of konton: its sum from yearbegin to datum ("Saldo t.o.m."), over datum's month
    ''' ("Period"), or its monthly budgets from the fiscal year's first month to datum's month.</summary>
    Private Function Kolumnvarden(ByVal konton As DataTable, ByVal typ As String, ByVal datum As String) As Double()
        Dim summor As DataTable = Nothing
        If typ = "Period" Then
            ' The month runs from day 01 to day 31 of datum's first seven characters, for example
            ' "yyyy-MM".
            summor = Kontosummor("3000", "9999", Strings.Left(datum, 7) & "-01", Strings.Left(datum, 7) & "-31")
        ElseIf typ = "Saldo t.o.m." Then
            summor = Kontosummor("3000", "9999", yearbegin, datum)
        End If
        Dim varden(konton.Rows.Count - 1) As Double
        For i As Integer = 0 To konton.Rows.Count - 1
            If typ = "Budget t.o.m." Then
                ' The budget columns janbudget to decbudget are columns 10 to 21 of kontoplan.
                For m As Integer = 0 To DateDiff(DateInterval.Month, CDate(yearbegin), CDate(Strings.Left(datum, 7) & "-01"))
                    varden(i) = avrund100(varden(i) + nullhantering(konton.Rows(i)(10 + (Month(CDate(yearbegin)) - 1 + m) Mod 12), "T"))
                Next
            Else
                ' summor comes from the same client, year and account range, ordered by
                ' kontonummer, so its row i is the same account as konton's row i.
                varden(i) = nullhantering(summor.Rows(i)("summa"), "T")
            End If
        Next
        Return varden
    End Function

    ''' <summary>The accounts of konton with their antal values, grouped by kontogrupp in account order with
    ''' a sum under each group; an account whose values are all zero is left out. resultat, resultat2 and
    ''' resultat3 hold the sums of all.</summary>
    Private Sub Grupper(ByVal rader As List(Of Object()), ByVal konton As DataTable, ByVal antal As Integer, ByVal varden As Func(Of Integer, Double()))
        resultat = 0
        resultat2 = 0
        resultat3 = 0
        engang = 0
        For i As Integer = 0 To konton.Rows.Count - 1
            Dim v As Double() = varden(i)
            ' Padding to three values lets the sums below always read v(0) to v(2), even for one
            ' or two columns.
            ReDim Preserve v(2)
            nollkoll = Math.Abs(v(0)) + Math.Abs(v(1)) + Math.Abs(v(2))
            ' An account whose values add up to 0 in absolute terms is skipped, both in the lines
            ' and in all sums.
            If nollkoll = 0 Then Continue For
            vkonto = konton.Rows(i)("kontonummer")
            ' A new group starts on the first printed account or when kontogrupp differs from the
            ' previous account's; a group that comes back later in account order gets a new
            ' heading and sum.
            If engang = 0 Or nullhantering(konton.Rows(i)("kontogrupp"), "S") <> rkontogruppC Then
                If engang = 1 Then rader.Add(Kolumnrad(SmallFontB, {summagrupp, summagrupp2, summagrupp3}, antal, 60, "Summa " & rkontogruppC))
                rkontogruppC = nullhantering(konton.Rows(i)("kontogrupp"), "S")
                rader.Add({SmallFontB, 40, rkontogruppC})
                summagrupp = 0
                summagrupp2 = 0
                summagrupp3 = 0
                engang = 1
            End If
            rader.Add(Kolumnrad(SmallFontR, v, antal, 60, vkonto, 110, getkontot(vkonto)))
            summagrupp = avrund100(summagrupp + v(0))
            summagrupp2 = avrund100(summagrupp2 + v(1))
            summagrupp3 = avrund100(summagrupp3 + v(2))
            resultat = avrund100(resultat + v(0))
            resultat2 = avrund100(resultat2 + v(1))
            resultat3 = avrund100(resultat3 + v(2))
        Next
        ' The last group's sum is written after the loop, and only if any account was printed.
        If engang = 1 Then rader.Add(Kolumnrad(SmallFontB, {summagrupp, summagrupp2, summagrupp3}, antal, 60, "Summa " & rkontogruppC))
        engang = 0
    End Sub

    ''' <summary>A line of texts (x, text, …) followed by the first antal amounts in the columns.</summary>
    Private Function Kolumnrad(ByVal font As Font, ByVal varden As Double(), ByVal antal As Integer, ByVal ParamArray texter() As Object) As Object()
        Dim rad As New List(Of Object) From {font}
        rad.AddRange(texter)
        For i As Integer = 0 To antal - 1
            ' Amounts go at x 380, 500 and 620 for columns 1 to 3; antal decides how many are
            ' printed.
            rad.AddRange({380 + 120 * i, Belopp(varden(i))})
        Next
        Return rad.ToArray()
    End Function

End Class
