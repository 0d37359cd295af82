' Prints, for one client and date period, a summary of amounts per account from the Levdagbok
' table, followed by a specification grouped by voucher, and can then mark those rows as booked.
' Load fills the header labels and sets both period dates to today. The print button previews or
' prints PrintDocument1, whose PrintPage handler draws the pages; after that the user may confirm
' an update that sets bokfort. PrintPage keeps its paging state between calls in form fields
' (verifnr, vtimestamp, vverifnr, newpage) and a Static counter. It clears them after the last
' page, which lets the next run start again at the summary page.
Imports System.Drawing.Printing
Imports System.Data.Odbc
Public Class LevresbokforingF
    Dim utskrifttyp As String
    ''' <summary>
    ''' Together with verifnr, this is where the specification resumes: it holds the timestamp and
    ''' voucher number of the last row printed.
    ''' </summary>
    Dim vtimestamp As String
    Dim vkonto As String
    Dim vvkonto As String
    Dim engang As Integer
    ''' <summary>
    ''' Counts page breaks in the current run. Zero means the next PrintPage call draws the heading
    ''' and the account totals first.
    ''' </summary>
    Dim newpage As Integer
    Dim pagenr As Integer
    Dim verifnr As String
    Dim ddatum As String
    Dim dtext As String
    ''' <summary>
    ''' Voucher number whose header line was drawn last, so a header is drawn only when the voucher
    ''' number changes.
    ''' </summary>
    Dim vverifnr As String

    Private Sub LevresbokforingF_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Centres the form within the primary screen's working area, which excludes the taskbar.
        Dim ScreenSize As Rectangle = Screen.PrimaryScreen.WorkingArea
        Me.Top = CInt(ScreenSize.Height / 2 - Me.Height / 2)
        Me.Left = CInt(ScreenSize.Width / 2 - Me.Width / 2)
        Ver.Text = "Version: " + vernr
        Huvud.Text = Prognamn + " - Levresbokföringsorder"
        datum.Text = today
        KlientIdl.Text = "KlientID:" + KlientID
        odbcsource.Text = "ODBCsource:" + odbcsourcer
        databas.Text = "Databasnamn:" + databasnamn
        Gnamn.Text = Firmanamn
        ' Both period bounds default to today and are sent unchanged as text to every query below.
        FromTB.Text = today
        TomTB.Text = today

    End Sub

    Private Sub UtskriftlevresbokB_Click(sender As Object, e As EventArgs) Handles UtskriftlevresbokB.Click
        utskrifttyp = "Levresbokföringsorder"
        ' When FGCB is checked, the document goes to a maximized preview. Otherwise it goes
        ' straight to the printer with one copy, after tillskrivaren has been applied to it.
        If FGCB.CheckState = CheckState.Checked Then
            PrintPreviewDialog1.Document = PrintDocument1
            PrintPreviewDialog1.WindowState = FormWindowState.Maximized
            PrintPreviewDialog1.ShowDialog()
        Else
            PrintDocument1.PrinterSettings.Copies = 1
            tillskrivaren(PrintDocument1)
            PrintDocument1.Print()
        End If
        ' Cleared again here so that a later print starts with the totals section.
        newpage = 0
        Dim rubrik As String = "Ska de aktuella bokförings posterna låsas ?"
        Dim title As String = "Kontrollera"
        Dim buttons As MessageBoxButtons = MessageBoxButtons.OKCancel
        Dim result As DialogResult
        result = MessageBox.Show(rubrik, title, buttons)
        ' Rows are marked only on OK. The update covers every row of the client in the period,
        ' even if BetaladeLastaCB left booked rows out of the printout.
        If result = DialogResult.OK Then
            '## Uppdatera flaggan i databasen
            Dim ConnString1 As String = "DSN=" + odbcsourcer + "; Database=" + databasnamn + ";Uid=v2000;Pwd=" + odbclosen
            Dim connectionx As New OdbcConnection(ConnString1)
            connectionx.Open()
            Dim sql As String
            sql = "Update levdagbok "
            sql = sql + " Set bokfort = 'Bokfört' "
            sql = sql + " WHERE (datum >= ? and datum <= ?)"
            sql = sql + " AND clientid = ? "

            If BetaladeLastaCB.Checked = False Then
            End If
            ' ODBC binds ? markers by position, not by name, so the values must be added in the
            ' order from, to, client.
            Dim fquery As OdbcCommand = New OdbcCommand(sql, connectionx)
            fquery.Parameters.AddWithValue("@datumfrom", FromTB.Text)
            fquery.Parameters.AddWithValue("@datumtom", TomTB.Text)
            fquery.Parameters.AddWithValue("@clientid", KlientID & " ")
            fquery.ExecuteNonQuery()
            connectionx.Close()
        End If
    End Sub

    Private Sub AvslutaK_Click(sender As Object, e As EventArgs) Handles AvslutaK.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Print page
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim left As Integer
        Dim rad2 As Integer
        Dim top As Integer
        Dim summa As Double
        sidskala(e, PrintDocument1)
        top = e.MarginBounds.Top
        Dim sql As String
        Dim connStr As String
        Dim rdr As OdbcDataReader
        Dim query As OdbcCommand
        ' ssats keeps its value across calls and across print runs, because it is Static.
        Static ssats As Integer = 1
        sql = ""
        connStr = "DSN=" + odbcsourcer + "; Database=" + databasnamn + ";Uid=v2000;Pwd=" + odbclosen
        Dim connection As New OdbcConnection(connStr)
        connection.Open()
        ' Only the first call of a run (newpage 0) draws the heading and one total per account.
        ' Continuation pages go straight to the specification.
        If newpage > 0 Then
        Else
            sql = "Select kontonummer, sum(belopp) as summabelopp"
            sql = sql + " FROM Levdagbok "
            sql = sql + " WHERE (datum >= ? and datum <= ?)"
            sql = sql + " AND clientid = ? "
            If BetaladeLastaCB.Checked = False Then
                sql = sql + " And bokfort <> 'Bokfört' "
            End If
            ' Grouping by account gives one summed row per kontonummer. Null sums are handled by
            ' nullhantering.
            sql = sql + "Group by kontonummer "
            sql = sql + "ORDER BY kontonummer "
            query = New OdbcCommand(sql, connection)
            query.Parameters.AddWithValue("@datumfrom", FromTB.Text)
            query.Parameters.AddWithValue("@datumtom", TomTB.Text)
            query.Parameters.AddWithValue("@clientid", KlientID & " ")
            ' The connection stays open for the specification query below.
            rdr = query.ExecuteReader()
            left = 40
            rad2 = 8
            e.Graphics.DrawString(Firmanamn, LargeFontB, BlackBrush, left, rad2)
            e.Graphics.DrawString("Bokföringsorder", LargeFontB, BlackBrush, 580, rad2)
            rad2 = rad2 + 22
            e.Graphics.DrawString("Datum: " + today, SmallFontR, BlackBrush, 580, rad2)
            e.Graphics.DrawString("Period ", SmallFontB, BlackBrush, left, rad2)
            rad2 = rad2 + 20
            e.Graphics.DrawString(FromTB.Text + " - " + TomTB.Text, SmallFontR, BlackBrush, left, rad2)
            rad2 = rad2 + 20
            rad2 = 80
            e.Graphics.DrawString("Kontonr", SmallFontB, BlackBrush, 80, rad2)
            e.Graphics.DrawString("Kontonamn", SmallFontB, BlackBrush, 80 + 62, rad2)
            Dim point As New Point(40, top)
            Dim point1 As New Point(780, top)
            e.Graphics.DrawLine(blackPen, point, point1)
            top = top + 4
            rad2 = rad2 + 20
            ' Fixes the first totals row at 110, below the column headings, replacing the
            ' margin-based value used for the rule above.
            top = 110
            ' loop printing the consecutive lines to print...
            While rdr.Read()
                vkonto = nullhantering(rdr("kontonummer"), "S")
                summa = nullhantering(rdr("summabelopp"), "T")
                getkontot(vkonto)
                e.Graphics.DrawString(vkonto, SmallFontR, BlackBrush, 80, top)
                e.Graphics.DrawString(RKontonamn, SmallFontR, BlackBrush, 80 + 62, top)
                ' A sum of 250 is drawn at x 535. A sum of 0 or -250 is drawn 100 further right,
                ' at 635, and keeps its minus sign from Format.
                If summa > 0 Then
                    e.Graphics.DrawString(rightpad(Format(summa, "###,##0.00")), SmallFontR, BlackBrush, 535, top)
                Else
                    e.Graphics.DrawString(rightpad(Format(summa, "###,##0.00")), SmallFontR, BlackBrush, 535 + 100, top)
                End If
                top = top + 20
            End While
            rdr.Close()
            If engang <> 1 Then
                engang = 1
            End If
        End If
        top = top + 22
        e.Graphics.DrawString("Bokföringsspecifikation", LargeFontB, BlackBrush, 40, top)
        top = top + 22
        ' This query is re-run on every page. Only rows after the last printed one (verifnr,
        ' vtimestamp) in the query's order are read, which is how a page resumes. On the first page
        ' both are empty.
        sql = "SELECT *  FROM Levdagbok "
        sql = sql + "Where ClientId = ? "
        sql = sql + " AND datum >= ?"
        sql = sql + " AND datum <= ?"
        ' The row comparison checks the voucher number first and the timestamp second, matching
        ' the ORDER BY. So a row of a later voucher is included even if its timestamp is earlier.
        sql = sql + " AND (verifnummer, mytimestamp) > (?, ?)"
        If BetaladeLastaCB.Checked = False Then
            sql = sql + " And bokfort <> 'Bokfört' "
        End If
        sql = sql + " ORDER BY verifnummer,mytimestamp;"
        query = New OdbcCommand(sql, connection)
        ' The marker order here is client, from, to, voucher, timestamp, which differs from the
        ' totals query.
        query.Parameters.AddWithValue("@clientid", If(KlientID, ""))
        query.Parameters.AddWithValue("@datumfrom", FromTB.Text)
        query.Parameters.AddWithValue("@datumtom", TomTB.Text)
        query.Parameters.AddWithValue("@verifnummer", If(verifnr, ""))
        query.Parameters.AddWithValue("@mytimestamp", If(vtimestamp, ""))
        ' With CloseConnection, closing this reader also closes the connection opened for this
        ' page, both at a page break and at the end.
        rdr = query.ExecuteReader(CommandBehavior.CloseConnection)
        ' The inner While drains the reader on the first pass. Throughout that pass rad holds the
        ' starting value ssats, and later passes of the For read nothing.
        For rad As Integer = ssats To 1000
            While rdr.Read()
                verifnr = nullhantering(rdr("Verifnummer"), "S")
                ddatum = nullhantering(rdr("datum"), "S")
                dtext = nullhantering(rdr("text"), "S")
                vkonto = nullhantering(rdr("kontonummer"), "S")
                summa = nullhantering(rdr("belopp"), "T")
                vtimestamp = nullhantering(rdr("mytimestamp"), "S")

                ' vverifnr survives a page break, so a voucher split across pages gets no new
                ' header on the next page. For example, if voucher 12 breaks after two rows, its
                ' remaining rows continue directly under the section title.
                If verifnr <> vverifnr Then
                    top = top + 20
                    Dim point As New Point(40, top)
                    Dim point1 As New Point(780, top)
                    e.Graphics.DrawLine(blackPen, point, point1)
                    top = top + 6
                    e.Graphics.DrawString(verifnr, SmallFontB, BlackBrush, 40 + 2, top)
                    e.Graphics.DrawString(ddatum, SmallFontB, BlackBrush, 40 + 50, top)
                    e.Graphics.DrawString(dtext, SmallFontB, BlackBrush, 40 + 128, top)
                    top = top + 16
                    vverifnr = verifnr
                End If
                e.Graphics.DrawString(vkonto, SmallFontR, BlackBrush, 80 + 80, top)
                getkontot(vkonto)
                e.Graphics.DrawString(RKontonamn, SmallFontR, BlackBrush, 80 + 180, top)
                ' Positive amounts go in the left column at x 470. Zero and negative amounts go in
                ' the right column at x 610.
                If summa > 0 Then
                    e.Graphics.DrawString(rightpad(Format(summa, "##,###,##0.00")), SmallFontR, BlackBrush, 80 + 390, top)
                Else
                    e.Graphics.DrawString(rightpad(Format(summa, "##,###,##0.00")), SmallFontR, BlackBrush, 80 + 530, top)
                End If
                top = top + 16
                ' A page break happens only while rad is below 55 and the text has passed 1060.
                ' The row's voucher and timestamp are already saved, so the next page continues after
                ' it.
                If rad < 55 Then
                    ' 1060 is the lowest y-position at which a row may still be drawn. The break
                    ' is taken after the row is drawn and its resume point is stored.
                    If top > 1060 Then
                        e.HasMorePages = True
                        pagenr = pagenr + 1
                        top = 100
                        ssats = rad
                        newpage = newpage + 1
                        rdr.Close()
                        Exit Sub
                    End If
                End If
            End While
        Next
        ' Reached only when every row has been drawn. The run ends and all paging state is
        ' cleared, including the Static ssats, so the next print starts with the totals page and
        ' an empty resume point.
        rdr.Close()
        e.HasMorePages = False
        ssats = 1
        vtimestamp = ""
        verifnr = ""
        vverifnr = ""
        vkonto = ""
        vvkonto = ""
        engang = 0
        top = 0
        newpage = 0
    End Sub

End Class
