' Searches the Levreg table over ODBC and shows the matches in an editable grid. Load centres the
' form, fills the header labels from shared values and binds the grid to CreateDataSet; pressing
' Enter in the search box empties the bound table and runs the query again. One connection,
' command, adapter and DataSet are kept as fields and reused by every query, so Spara_Click writes
' grid edits back through the same adapter. Clicking a row passes its name column to DagbokF.
Imports System.Data.Odbc

Public Class LevSokF
    Dim pagenr As Integer = 0
    Dim antprod As Integer = 0
    Dim objConn As New Odbc.OdbcConnection
    Dim objCmd As New Odbc.OdbcCommand
    Dim dtAdapter As New System.Data.Odbc.OdbcDataAdapter
    Dim ds As New DataSet
    Dim c As Integer
    Dim r As Integer
    ''' <summary>
    ''' The builder derives insert, update and delete commands from whatever SelectCommand dtAdapter
    ''' holds, which Spara_Click needs for dtAdapter.Update.
    ''' </summary>
    Dim builder As New Odbc.OdbcCommandBuilder(dtAdapter)

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
    End Sub


    Private Sub Sokbegrepp_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Sokbegrepp.TextChanged

    End Sub

    Private Sub LevSokF_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim area As Rectangle = Screen.PrimaryScreen.WorkingArea
        ' For example, a working area 1000 high and a form 400 high give Top = 300, so the form is
        ' centred vertically.
        Me.Top = CInt(area.Height / 2 - Me.Height / 2)
        Me.Left = CInt(area.Width / 2 - Me.Width / 2)
        Ver.Text = "Version: " & vernr
        Huvud.Text = Prognamn & " - LeverantörSök"
        datum.Text = today
        KlientIdl.Text = "KlientID:" & KlientID
        odbcsource.Text = "ODBCsource:" & odbcsourcer
        databas.Text = "Databasnamn:" & databasnamn
        Gnamn.Text = Firmanamn
        Sokbegrepp.Text = ""
        ' Tables(0) is the table that Fill creates from the Levreg result, and its DefaultView is
        ' what later code reaches through DataSource.Table.
        DataGridView1.DataSource = CreateDataSet().Tables(0).DefaultView
        rutnatmono(DataGridView1)

        With DataGridView1.ColumnHeadersDefaultCellStyle
            .BackColor = Color.Gray
            .ForeColor = Color.White
            .Font = New Font(DataGridView1.Font, FontStyle.Bold)
        End With

        ' Columns are taken by position from "Select *", so this needs at least 14 columns in
        ' Levreg's own order.
        ' 5 is the smallest width a column takes (MinimumWidth): .NET Framework raised 0 to it, Mono throws.
        DataGridView1.Columns(0).Width = 5
        DataGridView1.Columns(1).Width = 100  'levnr
        DataGridView1.Columns(2).Width = 250  'levnamn
        DataGridView1.Columns(3).Width = 5
        DataGridView1.Columns(4).Width = 5
        DataGridView1.Columns(5).Width = 5
        DataGridView1.Columns(6).Width = 120
        DataGridView1.Columns(7).Width = 5
        DataGridView1.Columns(8).Width = 5
        DataGridView1.Columns(9).Width = 5
        DataGridView1.Columns(10).Width = 100
        DataGridView1.Columns(11).Width = 5
        DataGridView1.Columns(12).Width = 80
        DataGridView1.Columns(13).Width = 80
      
    End Sub

    Private Sub LevNamnRB_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LevNamnRB.CheckedChanged
       
    End Sub
    Private Sub Spara_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Spara.Click
        'spara

        Dim ds2 As DataSet
        ' GetChanges returns Nothing when no row was added, edited or deleted, so Update is
        ' skipped in that case.
        ds2 = ds.GetChanges()
        If Not ds2 Is Nothing Then
            dtAdapter.Update(ds.Tables(0))
        End If
        ' After this, all rows count as unchanged, so a second click does not send the same edits
        ' again.
        ds.AcceptChanges()
    End Sub

    Function CreateDataSet() As DataSet
        Cursor.Current = Cursors.WaitCursor
        Dim sql As String
        Dim connStr As String
        connStr = "DSN=" & odbcsourcer & "; Database=" & databasnamn & ";Uid=v2000;Pwd=" & odbclosen
        sql = "Select  * FROM Levreg "

        ' ODBC markers are positional: the first ? gets the first added parameter and the second ?
        ' gets the second, whatever their names.
        If LevnrRB.Checked Then
            sql = sql & " where levnr >= ? "
            sql = sql & " and levnr <  ?"
            sql = sql & " order by levnamn"
        ElseIf LevNamnRB.Checked Then
            sql = sql & " where levnamn >= ? "
            sql = sql & " and levnamn <  ?"
            sql = sql & " order by levnamn"
        ElseIf LeverantörGruppRB.Checked Then
            sql = sql & " where Levgrupp >= ? "
            sql = sql & " and Levgrupp <  ?"
            sql = sql & " order by Levnamn"
        ElseIf LevTypRB.Checked Then
            sql = sql & " where Levtyp >= ? "
            sql = sql & " and Levtyp <  ?"
            sql = sql & " order by Levnamn"

        End If

        objConn.ConnectionString = connStr

        With objCmd
            .Connection = objConn
            .CommandText = sql
            .CommandType = CommandType.Text
            .Parameters.Clear()
            ' With none of the four buttons checked, the SQL has no where clause and no
            ' parameters, so every Levreg row is read.
            If LevnrRB.Checked Or LevNamnRB.Checked Or LeverantörGruppRB.Checked Or LevTypRB.Checked Then
                .Parameters.AddWithValue("@fran", nullhantering(Sokbegrepp.Text, "S"))
                ' The upper bound is the search text with ÖÖÖÖÖ appended. For example, "AB" gives
                ' "ABÖÖÖÖÖ", so the range begins at the first value and stops below the bound.
                .Parameters.AddWithValue("@till", Sokbegrepp.Text & "ÖÖÖÖÖ")
            End If

        End With

        dtAdapter.SelectCommand = objCmd

        ' Fill adds rows to the same ds table each time, so callers must clear it first or rows
        ' are repeated.
        ' Mono's grid shows no row that Fill adds while the grid's own new row is pending.
        DataGridView1.AllowUserToAddRows = False
        dtAdapter.Fill(ds)
        DataGridView1.AllowUserToAddRows = True
        Return ds
    End Function

    Private Sub AvslutaK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AvslutaK.Click
        Me.Close()
    End Sub

    Private Sub Sokbegrepp_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Sokbegrepp.KeyUp

        If e.KeyCode = Keys.Enter Then
            If Len(Sokbegrepp.Text) < 0 Then
            Else

                ' DataSource is the DefaultView set earlier, so .Table is ds.Tables(0). This is a
                ' late-bound call.
                DataGridView1.DataSource.Table.Rows.Clear()
                DataGridView1.DataSource = CreateDataSet().Tables(0).DefaultView

            End If
        End If

    End Sub

    Private Sub DataGridView1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        'vald post
        Dim valdrad As Integer = DataGridView1.CurrentRow.Index  'Val rad
        ' Column 2 holds levnamn in Levreg's column order, so the selected supplier's name is
        ' copied to DagbokF before it is shown.
        DagbokF.TextTB.Text = DataGridView1.Item(2, valdrad).Value
        DagbokF.Show()
        DagbokF.BringToFront()
        'dagbok
        getleverantor("LikaNamn")
        ' Skrivatillform runs after getleverantor, with TextTB already holding the selected name.
        DagbokF.Skrivatillform()
        DagbokF.FaktNRTB.Focus()
    End Sub
End Class
