' Shows and edits the chart of accounts for the current client and fiscal year, held in the
' kontoplan table, through one ODBC adapter, one DataSet and a DataGridView bound to it. Load
' fills MDlib.rid and the year combo through Getrakid, fills the DataSet with CreateDataSet, sets
' column styles by position and runs Ingaendesummering. Ingaendesummering enables saving only when
' the opening balances below account 3000 sum to zero. Saving sends pending grid changes through
' the adapter and then writes each row's account group through Sparakontogrupp. Deletions are
' checked against the dagbok table, and printing walks the grid rows page by page.
Imports System.Data.Odbc
Imports System.Runtime.InteropServices.Marshal

Public Class KontoplanF
    ''' <summary>
    ''' Account number of the row being deleted. It is captured in UserDeletingRow because the row
    ''' is gone by the time UserDeletedRow asks Kontroleradagboken about it.
    ''' </summary>
    Dim dbkontonr As String = ""
    Dim objConn As New OdbcConnection()
    Dim objCmd As New OdbcCommand()
    ''' <summary>
    ''' Shared by CreateDataSet, which sets its SelectCommand, and Spara_Click, which calls Update
    ''' with the commands the builder below derives from that select.
    ''' </summary>
    Dim dtAdapter As OdbcDataAdapter = New OdbcDataAdapter()
    ''' <summary>
    ''' The one DataSet behind the grid. Each CreateDataSet call fills this same instance, and the
    ''' grid stays bound to the default view of its first table.
    ''' </summary>
    Dim ds As DataSet = New DataSet()
    Dim r As Integer
    Dim c As Integer
    Dim utskrifttyp As String
    Dim builder As OdbcCommandBuilder = New OdbcCommandBuilder(dtAdapter)
    Dim pagenr As Integer
    Dim engang As Integer

    Private Sub KontoplanF_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Centers the form on the primary screen's working area.
        Dim r As Rectangle = Screen.PrimaryScreen.WorkingArea
        Me.Top = (r.Height / 2) - (Me.Height / 2)
        Me.Left = (r.Width / 2) - (Me.Width / 2)
        Ver.Text = "Version: " + MDlib.vernr
        Huvud.Text = MDlib.Prognamn + " - Kontoplan"
        datum.Text = MDlib.today
        ' Must run before the loop below, which reads the year ids that Getrakid leaves in
        ' MDlib.rid.
        Getrakid()
        KlientIdl.Text = "KlientID:" + MDlib.KlientID
        odbcsource.Text = "ODBCsource:" + MDlib.odbcsourcer
        databas.Text = "Databasnamn:" + MDlib.databasnamn
        Huvud.Text = MDlib.Prognamn + " - Kontoplan År:" + MDlib.rakenskapID

        Gnamn.Text = MDlib.Firmanamn
        Dim i As Integer = 0
        ' Set before the list is filled, so rakidCB_SelectedIndexChanged does not load the accounts
        ' a second time on top of the load below.
        rakidCB.Text = MDlib.rakenskapID
        ' Stops at the first entry of one character or less. Getrakid writes " " after the last id
        ' and clears the rest to "", so the combo gets exactly the ids found.
        While Len(MDlib.rid(i)) > 1
            rakidCB.Items.Add(MDlib.rid(i))
            i = i + 1
        End While

        ' Binding needs the table that Fill creates. Every Columns(n) index below depends on that
        ' table's column order.
        DataGridView1.DataSource = CreateDataSet.Tables(0).DefaultView
        rutnatmono(DataGridView1)
        With DataGridView1.ColumnHeadersDefaultCellStyle
            .BackColor = Color.Gray
            .ForeColor = Color.White
            .Font = New Font(DataGridView1.Font, FontStyle.Bold)
        End With


        ' Columns are addressed by position throughout this form: 0 client id, 1 fiscal year and 2
        ' timestamp are filled by UserAddedRow, 3 is the account number, 4 the name, 5 the group
        ' and 9 the opening balance. A change in the kontoplan column order shifts all of these.
        ' 5 is the smallest width a column takes (MinimumWidth): .NET Framework raised 0 to it, Mono throws.
        DataGridView1.Columns(0).Width = 5
        DataGridView1.Columns(1).Width = 5
        DataGridView1.Columns(2).Width = 5
        DataGridView1.Columns(3).Width = 60
        DataGridView1.Columns(4).Width = 200
        DataGridView1.Columns(5).Width = 200
        DataGridView1.Columns(6).Width = 5
        DataGridView1.Columns(7).Width = 5
        DataGridView1.Columns(8).Width = 5
        DataGridView1.Columns(9).Width = 100

        ' Two decimals with group separators for the opening balance.
        DataGridView1.Columns(9).DefaultCellStyle.Format = "n2"
        DataGridView1.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns(9).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns(10).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns(11).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns(12).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns(13).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns(14).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns(15).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

        DataGridView1.Columns(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns(16).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns(17).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns(17).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns(18).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns(18).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns(19).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns(19).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns(20).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns(20).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns(21).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns(21).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

        ' Run after binding, so DiffL and the save button match the balances just loaded.
        Ingaendesummering()
        AvslutaK.Select()

    End Sub

    Private Sub AvslutaK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AvslutaK.Click
        Me.Close()
    End Sub

    Private Sub Huvud_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Huvud.Click
        GrundinfoF.Show()
        GrundinfoF.BringToFront()
    End Sub

    Public Function CreateDataSet() As DataSet

        ' Each method that reaches the database builds this connection string from MDlib values.
        ' Here the adapter's Fill opens and closes the connection itself.
        Dim strConnection As String = "DSN=" + MDlib.odbcsourcer + "; Database=" + MDlib.databasnamn + ";Uid=v2000;Pwd=" + MDlib.odbclosen
        Dim strQuery As String
        ' ODBC parameters are positional: the values added below must follow the order of the ?
        ' markers, whatever names they are given.
        strQuery = "SELECT * " & "FROM kontoplan " & "where rakenskapid = ? "
        strQuery = strQuery + " And clientid = ? " + "order by kontonummer"

        objConn.ConnectionString = strConnection
        With objCmd
            .Connection = objConn
            .CommandText = strQuery
            .CommandType = CommandType.Text
            .Parameters.Clear()
            ' Concatenating with "" turns a Nothing value into an empty string before it is sent.
            .Parameters.AddWithValue("rakenskapid", MDlib.rakenskapID & "")
            .Parameters.AddWithValue("clientid", MDlib.KlientID & "")
        End With

        dtAdapter.SelectCommand = objCmd
        ' Fill adds rows to the table already held in ds, so callers clear its rows before
        ' reloading.
        ' Mono's grid shows no row that Fill adds while the grid's own new row is pending.
        DataGridView1.AllowUserToAddRows = False
        dtAdapter.Fill(ds)
        DataGridView1.AllowUserToAddRows = True
        ' Returns the shared DataSet. The reload paths call this only for its side effect on the
        ' bound table and ignore the result.
        Return ds
    End Function
    Private Sub Spara_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SparaB.Click

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        ' GetChanges returns Nothing when no row was added, edited or deleted, so Update is
        ' skipped.
        Dim dsChanges As DataSet = ds.GetChanges()
        If Not dsChanges Is Nothing Then
            decimalpunkt()
            ' Sends inserts, updates and deletes for the table using the commands derived by the
            ' command builder.
            dtAdapter.Update(ds.Tables(0))
        End If
        ds.AcceptChanges()
        Dim x As Integer
        Dim kontogrupp As String
        Dim kontonr As String
        ' One UPDATE per grid row, each on its own connection. For example an account "1930" gets
        ' "Kassa och bank" written to its kontogrupp column.
        For x = 0 To DataGridView1.RowCount - 1
            kontonr = DataGridView1.Rows(x).Cells(3).Value
            kontogrupp = Getkontogrupp(kontonr)
            Sparakontogrupp(kontogrupp, kontonr)
        Next x
        Me.Cursor = System.Windows.Forms.Cursors.Arrow


    End Sub

    Private Sub Ingaendesummering()
        ' Any failing step, such as a cell value that cannot be converted, jumps to the next
        ' statement instead of raising.
        On Error Resume Next
        Dim x As Integer
        Dim summa As Double = 0
        x = 0
        ' Sums opening balances from the top of the grid while the account number, compared as
        ' text, is below "3000"; this assumes rows in kontonummer order with four-digit numbers.
        ' For example "2999" is summed and "3010" ends the loop. A balance account typed into the
        ' new row at the bottom is not counted until the list is reloaded in order.
        ' Also stops at the last row: past it On Error Resume Next ran the loop body forever when
        ' no account from 3000 up was listed.
        While x < DataGridView1.RowCount AndAlso MDlib.nullhantering(DataGridView1.Rows(x).Cells(3).Value, "S") < "3000"
            summa = summa + MDlib.nullhantering(DataGridView1.Rows(x).Cells(9).Value, "T")
            x = x + 1
        End While
        ' The value from MDlib.avrund100 is both the one shown and the one tested against zero.
        summa = MDlib.avrund100(summa)
        ' At least one integer digit and two decimals, so -0.5 shows as "-0.50".
        DiffL.Text = Format(summa, "#######0.00")
        ' A nonzero difference blocks saving. Gnamn_Click is the only other place here that can
        ' enable the button again.
        If summa <> 0 Then
            SparaB.Enabled = False
        Else
            SparaB.Enabled = True
        End If
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub


    Private Sub DataGridView1_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit

        ' Recomputed after every edited cell, so DiffL follows the balances as they are typed.
        Ingaendesummering()
    End Sub

    Private Sub DataGridView1_UserAddedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) _
        Handles DataGridView1.UserAddedRow
        ' Stamps the new row with the current client and year, the same keys CreateDataSet filters
        ' on, so a saved row appears again on reload.
        DataGridView1.Item(2, DataGridView1.CurrentRow.Index).Value = MDlib.gettimestamp()
        DataGridView1.Item(0, DataGridView1.CurrentRow.Index).Value = MDlib.KlientID ' dbfält 1
        DataGridView1.Item(1, DataGridView1.CurrentRow.Index).Value = MDlib.rakenskapID ' dbfält 2


    End Sub

    ''' <summary>
    ''' Val reads the leading digits, and text with no leading number gives 0, which falls into the
    ''' first group. Each If tests a separate range, so at most one assigns s. Numbers 7900 to 7999,
    ''' and 10000 and up, match none and return "". For example "2640" gives "Moms och särskilda
    ''' punktskatter".
    ''' </summary>
    Public Function Getkontogrupp(ByVal konr As String)
        Dim s As String
        s = ""

        If Val(konr) < 1100 Then s = "Immateriella anläggningstillgånger"
        If Val(konr) > 1099 And Val(konr) < 1200 Then s = "Byggnader och mark"
        If Val(konr) > 1199 And Val(konr) < 1300 Then s = "Maskiner och Inventarier"
        If Val(konr) > 1299 And Val(konr) < 1400 Then s = "Finansiella anläggningstillgånger"
        If Val(konr) > 1399 And Val(konr) < 1500 Then s = "Lager och pågående arbete"
        If Val(konr) > 1499 And Val(konr) < 1600 Then s = "Kundfordringar"
        If Val(konr) > 1599 And Val(konr) < 1700 Then s = "Övriga kortfristiga fordringar"
        If Val(konr) > 1699 And Val(konr) < 1800 Then s = "Förutbetalda kostnader och upplupna intäkter"
        If Val(konr) > 1799 And Val(konr) < 1900 Then s = "Kortfristiga placeringar"
        If Val(konr) > 1899 And Val(konr) < 2000 Then s = "Kassa och bank"
        If Val(konr) > 1999 And Val(konr) < 2100 Then s = "Eget kapital"
        If Val(konr) > 2099 And Val(konr) < 2200 Then s = "Obeskattade reserver"
        If Val(konr) > 2199 And Val(konr) < 2300 Then s = "Avsättningar"
        If Val(konr) > 2299 And Val(konr) < 2400 Then s = "Långfristiga skulder"
        If Val(konr) > 2399 And Val(konr) < 2500 Then s = "Kortfristiga skulder"
        If Val(konr) > 2499 And Val(konr) < 2600 Then s = "Skatteskulder"
        If Val(konr) > 2599 And Val(konr) < 2700 Then s = "Moms och särskilda punktskatter"
        If Val(konr) > 2699 And Val(konr) < 2800 Then s = "Personalens skatter avgifter löneavdrag"
        If Val(konr) > 2799 And Val(konr) < 2900 Then s = "Övriga kortfristiga skulder"
        If Val(konr) > 2899 And Val(konr) < 3000 Then s = "Upplupna kostnader - förutbetalda intäkter"
        If Val(konr) > 2999 And Val(konr) < 4000 Then s = "Rörelsens inkomster/intäkter"
        If Val(konr) > 3999 And Val(konr) < 5000 Then s = "Utgifter/kostnader varor och material"
        If Val(konr) > 4999 And Val(konr) < 7000 Then s = "Övriga rörelseutgifter"
        If Val(konr) > 6999 And Val(konr) < 7700 Then s = "Personal kostnader"
        If Val(konr) > 7699 And Val(konr) < 7800 Then s = "Nedskrivningar/avskrivningar"
        If Val(konr) > 7799 And Val(konr) < 7900 Then s = "Poster av engångskaraktär"
        If Val(konr) > 7999 And Val(konr) < 8700 Then s = "Finansiella poster"
        If Val(konr) > 8699 And Val(konr) < 8800 Then s = "Extraordinära intäkter och kostnader"
        If Val(konr) > 8799 And Val(konr) < 8900 Then s = "Bokslutsdispositioner"
        If Val(konr) > 8899 And Val(konr) < 9000 Then s = "Skatter och åretsresultat"
        If Val(konr) > 8999 And Val(konr) < 10000 Then s = "Observationskonto"

        Return s
    End Function

    ''' <summary>
    ''' Sets kontogrupp on the one row keyed by client, year and account number. If no row matches,
    ''' nothing is changed and no error is raised. The returned value is always "".
    ''' </summary>
    Public Function Sparakontogrupp(ByVal namn As String, ByVal kontnr As String)
        Dim r As String = ""

        Dim strConnection As String
        strConnection = "DSN=" + MDlib.odbcsourcer + "; Database=" + MDlib.databasnamn + ";Uid=v2000;Pwd=" + MDlib.odbclosen
        Dim objConn As OdbcConnection
        objConn = New OdbcConnection(strConnection)
        objConn.Open()
        Dim strq As String

        strq = "Update Kontoplan "
        strq = strq + "SET  kontogrupp = ?"
        strq = strq + " Where clientid = ?"
        strq = strq + " And rakenskapid  = ?"
        strq = strq + " And kontonummer  = ?"
        Dim cmdr As New OdbcCommand(strq, objConn)
        cmdr.Parameters.AddWithValue("kontogrupp", namn & "")
        cmdr.Parameters.AddWithValue("clientid", MDlib.KlientID & "")
        cmdr.Parameters.AddWithValue("rakenskapid", MDlib.rakenskapID & "")
        cmdr.Parameters.AddWithValue("kontonummer", kontnr & "")
        cmdr.ExecuteNonQuery()
        objConn.Close()
        Return r
    End Function

    ''' <summary>
    ''' Clicking the company name lets the user enable saving even though the opening balance does
    ''' not sum to zero. Cancel leaves the button as it was.
    ''' </summary>
    Private Sub Gnamn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Gnamn.Click
        Dim msg As String
        Dim Title As String
        Dim style As MessageBoxButtons
        Dim response As System.Windows.Forms.DialogResult

        msg = "Denna möjlighet till att spara en ofullständig ingåendebalans kan leda till en missvisande balansrapport!"
        Title = "Kontrollera"    ' Define title.
        style = MessageBoxButtons.OKCancel    ' Define buttons.

        ' Display message.
        response = MessageBox.Show(msg, Title, style)
        If response = System.Windows.Forms.DialogResult.OK Then    ' User chose OK.
            SparaB.Enabled = True
        End If
    End Sub

    Private Sub UtskriftToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UtskriftToolStripMenuItem.Click

        utskrifttyp = "Kontoplan"

        ' With FGCB checked, the preview dialog drives PrintDocument1 and renders the pages.
        ' Otherwise a single copy goes to the printer after tillskrivaren has been applied to the
        ' document.
        If FGCB.CheckState = CheckState.Checked Then
            PrintPreviewDialog1.Document = PrintDocument1
            PrintPreviewDialog1.ShowDialog()
        Else

            PrintDocument1.PrinterSettings.Copies = 1
            tillskrivaren(PrintDocument1)
            PrintDocument1.Print()

        End If

    End Sub

    ''' <summary>
    ''' Called once per page. The Static sMax carries the first grid row of the next page from one
    ''' call to the next.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        MDlib.sidskala(e, PrintDocument1)
        Dim x As Integer
        Dim i As Integer
        Dim yPos As Integer = e.MarginBounds.Top
        Dim kontonr As String
        Dim kontonamn As String
        Dim groupname As String = ""
        Dim oldgroupname As String = ""
        x = 40
        i = 8

        ' The company name, the title and the date are drawn at fixed positions on every page.
        e.Graphics.DrawString(MDlib.Firmanamn, MDlib.LargeFontB, MDlib.BlackBrush, x, i)
        e.Graphics.DrawString("Kontoplan", MDlib.LargeFontB, MDlib.BlackBrush, 580, i)
        i = i + 22
        e.Graphics.DrawString("Datum: " + MDlib.today, MDlib.SmallFontR, MDlib.BlackBrush, 580, i)
        i = 80

        ' Reset to 0 after the last row, so the next print, or the real print after a preview,
        ' starts again at the top of the grid.
        Static sMax As Integer = 0
        yPos = 100
        For n As Integer = sMax To DataGridView1.RowCount - 1

            ' An account added and saved since the year was loaded still holds DBNull in the grid.
            kontonr = MDlib.nullhantering(DataGridView1.Rows(n).Cells(3).Value, "S")
            kontonamn = MDlib.nullhantering(DataGridView1.Rows(n).Cells(4).Value, "S")
            groupname = MDlib.nullhantering(DataGridView1.Rows(n).Cells(5).Value, "S")
            ' oldgroupname starts as "" on each call. On a continued page the first row's group is
            ' therefore printed again as a heading, unless that group is empty.
            If n = 0 Then
                oldgroupname = groupname
            End If

            If (n = 0 Or groupname <> oldgroupname) Then
                yPos = yPos + 20
                oldgroupname = groupname
                e.Graphics.DrawString(groupname, MDlib.SmallFontB, MDlib.BlackBrush, 42, yPos)
                yPos = yPos + 20
            End If
            e.Graphics.DrawString(kontonr, MDlib.SmallFontR, MDlib.BlackBrush, 42, yPos)
            e.Graphics.DrawString(kontonamn, MDlib.SmallFontR, MDlib.BlackBrush, 42 + 114, yPos)
            yPos += 20


            ' Once a page has reached 1060, the page ends and sMax points to the row after the
            ' last printed one. For example, a break after row 44 makes the next page start at row
            ' 45.
            If yPos >= 1060 Then

                e.HasMorePages = True
                pagenr = pagenr + 1
                yPos = 100
                sMax = n + 1
                Exit Sub



            End If

        Next n


        e.HasMorePages = False
        sMax = 0
        engang = 0
        yPos = 0

    End Sub

    Private Sub DataGridView1_UserDeletedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) _
        Handles DataGridView1.UserDeletedRow
        Dim retur As String = ""

        Dim msg As String = ""
        Dim Title As String = ""
        Dim style As MessageBoxButtons
        Dim response As System.Windows.Forms.DialogResult

        msg = "Ogiltig kontoborttagning ... Kontot är använt under räkenskapsåret "    ' Define message.
        Title = "Avbryter"    ' Define title.
        style = MessageBoxButtons.OKCancel    ' Define buttons.


        ' Uses the number saved in UserDeletingRow, because the deleted row can no longer be read
        ' from the grid.
        retur = Kontroleradagboken(dbkontonr)


        ' When the account appears in dagbok, OK reloads the year from the database and brings the
        ' row back. Cancel leaves the row deleted in ds, so the next save sends the delete.
        If (retur = "Ej OK") Then
            response = MessageBox.Show(msg, Title, style)
            If response = System.Windows.Forms.DialogResult.OK Then    ' User chose OK.
                ' Rows.Clear drops rows without marking them deleted, so the pending delete is
                ' discarded rather than sent on the next save.
                DataGridView1.DataSource.Table.Rows.Clear()
                CreateDataSet()
            End If
        End If

    End Sub

    Private Sub rakidCB_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rakidCB.SelectedIndexChanged

        ' A blank year unbinds the grid instead of loading accounts for an empty year id.
        If String.IsNullOrWhiteSpace(rakidCB.Text) Then
            DataGridView1.DataSource = Nothing
        Else

            ' The new year becomes the key used by CreateDataSet, UserAddedRow, Sparakontogrupp
            ' and Kontroleradagboken.
            MDlib.rakenskapID = rakidCB.Text
            Dim dv As DataView = TryCast(DataGridView1.DataSource, DataView)
            If dv IsNot Nothing AndAlso dv.Table IsNot Nothing Then
                dv.Table.Rows.Clear()
            End If
            Huvud.Text = MDlib.Prognamn + " - Kontoplan År:" + MDlib.rakenskapID
            ' Load binds a DataView, so this cast gives Nothing unless the DataSource has been set
            ' to a DataTable.
            Dim dt As DataTable = TryCast(DataGridView1.DataSource, DataTable)
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                dt.Rows.Clear()
            End If

            ' Refills ds for the new year. The grid shows the rows through its bound view, and the
            ' balance check is then run on them.
            CreateDataSet()
            Ingaendesummering()

        End If

    End Sub

    ''' <summary>
    ''' Returns "Ej OK" when any dagbok row exists for the account in the current year and client,
    ''' and "OK" when none does.
    ''' </summary>
    Public Function Kontroleradagboken(ByVal dbkonto As String)
        Dim r As Object

        Dim strConnection As String
        Dim strc As String

        strConnection = "DSN=" + MDlib.odbcsourcer + "; Database=" + MDlib.databasnamn + ";Uid=v2000;Pwd=" + MDlib.odbclosen
        Dim objConn As OdbcConnection
        objConn = New OdbcConnection(strConnection)
        objConn.Open()
        strc = "SELECT * FROM dagbok "
        strc = strc + "Where kontonummer = ?"
        strc = strc + " And rakenskapid = ? "
        strc = strc + " And clientid = ? "

        Dim cmd As New OdbcCommand(strc, objConn)
        cmd.Parameters.AddWithValue("kontonummer", dbkonto & "")
        cmd.Parameters.AddWithValue("rakenskapid", MDlib.rakenskapID & "")
        cmd.Parameters.AddWithValue("clientid", MDlib.KlientID & "")
        ' CloseConnection ties the connection's lifetime to the reader, and the explicit Close
        ' below ends both.
        Dim dr As OdbcDataReader = cmd.ExecuteReader(CommandBehavior.CloseConnection)
        dr.Read()
        ' HasRows reports whether the result has any row at all, whatever the Read before it
        ' returned.
        If dr.HasRows Then
            r = "Ej OK"
        Else
            r = "OK"
        End If

        objConn.Close()

        Return r

    End Function


    Private Sub DataGridView1_RowEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.RowEnter

    End Sub

    Private Sub DataGridView1_UserDeletingRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs) _
        Handles DataGridView1.UserDeletingRow

        ' The row being deleted, which is not the current row when several are deleted at once.
        r = e.Row.Index
        ' Read in the deleting event, while the row still exists in the grid.
        dbkontonr = DataGridView1.Rows(r).Cells(3).Value


    End Sub

    ''' <summary>
    ''' Builds the list of fiscal year ids for the current client from its number series names and
    ''' stores them in MDlib.rid for the combo in Load.
    ''' </summary>
    Public Sub Getrakid()
        Dim strConnection As String
        strConnection = "DSN=" + MDlib.odbcsourcer + "; Database=" + MDlib.databasnamn + ";Uid=v2000;Pwd=" + MDlib.odbclosen
        Dim objConn As OdbcConnection
        objConn = New OdbcConnection(strConnection)
        objConn.Open()

        Dim strq As String
        Dim r As String
        Dim p As Integer = 0

        ' Index 0 is cleared too, so a client without series leaves no year of another client.
        For n As Integer = 0 To 30
            MDlib.rid(n) = ""
        Next

        p = 0
        strq = "SELECT * FROM nummerserier "
        strq = strq + " Where clientid = ? "
        strq = strq + " order by serienamn"


        Dim cmd As New OdbcCommand(strq, objConn)
        cmd.Parameters.AddWithValue("clientid", MDlib.KlientID & "")
        Dim dr As OdbcDataReader = cmd.ExecuteReader(CommandBehavior.CloseConnection)
        r = ""
        ' A client with no series keeps every entry "", and the combo in Load stays empty.
        If dr.HasRows = False Then
        Else

            While dr.Read

                ' Only series whose names start with "Nästa veri" and are longer than 10
                ' characters carry a fiscal year id. Rows come ordered by serienamn, so identical
                ' names are adjacent and the check on r, without the padding below, skips repeats.
                If Strings.Left(dr("Serienamn"), 10) = "Nästa veri" And Len(dr("Serienamn")) > 10 Then
                    If RTrim(r) = RTrim(dr("Serienamn")) Then
                    Else
                        r = dr("Serienamn")
                        ' Shorter names are padded to 19 characters so Len(r) - 18 is not
                        ' negative; Right then takes one blank and the entry is empty.
                        If Len(r) < 19 Then
                            r = r.PadRight(19)
                        End If

                        ' The year id is what follows the 18th character. A 22-character name, for
                        ' example, yields its last four characters before BLANKBORT is applied.
                        MDlib.rid(p) = MDlib.BLANKBORT(Strings.Right(r, Len(r) - 18))
                        p = p + 1
                    End If
                End If
            End While
            ' Marks the end of the list for the loop in Load, which stops at an entry of one
            ' character.
            MDlib.rid(p) = " "
        End If
        objConn.Close()

    End Sub




End Class
