Imports System.Data.Odbc

''' <summary>
''' Values and helpers shared by every form. The start values are set by Sub Main from the start
''' settings file; ReadClientfil fills the client file's values.
''' </summary>
Public Module MDlib
    Public Prognamn As String = "ZENMEVAN"
    Public vernr As String = "1.0"
    Public today As String = Now.ToString("yyyy-MM-dd")
    Public KlientID, Firmanamn, odbcsourcer, databasnamn, odbclosen, rakenskapID, specialversion As String
    Public sokvag As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd(IO.Path.DirectorySeparatorChar) & IO.Path.DirectorySeparatorChar
    Public rid(30) As String
    Public yearbegin, yearend, RKontonamn As String
    Public menuversion, invoicepr, standardpr, packpr, deliverypr, billpr, pdfpr, postpr, paminpr, lonbeskpr, telefaxpr,
        bestpr, timecardpr, defaultref, defaultDoc, stationtype, calbok, kvittorems, startutsk, fraktsedpr, kolliadrpr,
        farliggodspr, stdmoms, kunddokmapp, levdokmapp, offertpr, stationsid, losen, PersonligID, tid, spar As String

    Public LargeFontB As New Font("Arial", 14, FontStyle.Bold)
    Public SmallFontB As New Font("Arial", 9, FontStyle.Bold)
    Public SmallFontR As New Font("Arial", 9, FontStyle.Regular)
    Public BlackBrush As Brush = Brushes.Black
    Public blackPen As New Pen(Color.Black, 1)

    ''' <summary>Mono draws a printer's page in points where .NET draws it in hundredths of an inch, as
    ''' the forms place their text; this scales Mono's printed page (not its preview) to match.</summary>
    Public Sub sidskala(ByVal e As Printing.PrintPageEventArgs, ByVal doc As Printing.PrintDocument)
        If Type.GetType("Mono.Runtime") IsNot Nothing AndAlso Not doc.PrintController.IsPreview Then e.Graphics.ScaleTransform(0.72, 0.72)
    End Sub

    ''' <summary>Mono's preview leaves its own print controller on the document, so a later Print would
    ''' only draw another preview; this gives the document back to the printer.</summary>
    Public Sub tillskrivaren(ByVal doc As Printing.PrintDocument)
        If doc.PrintController.IsPreview Then doc.PrintController = New Printing.StandardPrintController()
    End Sub

    Private Declare Function setlocale Lib "libc" (ByVal kategori As Integer, ByVal lokal As String) As IntPtr

    ''' <summary>Mono sets the C library's locale from LANG, and MariaDB's ODBC driver then writes the decimal
    ''' parameters that the command builders send with a decimal comma, which MariaDB refuses; this gives
    ''' the driver its decimal point back (category 1 is glibc's LC_NUMERIC).</summary>
    Public Sub decimalpunkt()
        If Type.GetType("Mono.Runtime") IsNot Nothing Then setlocale(1, "C")
    End Sub

    ''' <summary>Mono's bound grid adds a data row as soon as the current cell enters its new row and then
    ''' loses that row's edits, adds blank rows or fails; nor does its Delete key raise UserDeletingRow and
    ''' UserDeletedRow, nor a click on a row's header make the row current, and an edit given up with Esc
    ''' leaves the focus with the editing control that it removes. Under Mono this gives the grid .NET's
    ''' ways: the new row gets its data row, and UserAddedRow, when editing begins in it, and Esc outside an
    ''' edit gives that row up again; the grid keeps the focus when an edit ends, the Delete key raises both
    ''' events and the header's row becomes current.</summary>
    Public Sub rutnatmono(ByVal grid As DataGridView)
        If Type.GetType("Mono.Runtime") Is Nothing Then Exit Sub
        AddHandler grid.CellEnter, AddressOf nyradin
        AddHandler grid.Leave, Sub() monofalt(grid, "is_binding", False)
        AddHandler grid.Leave, Sub() tillagdrad = Nothing
        AddHandler grid.CellBeginEdit, AddressOf nyradborjar
        AddHandler grid.KeyDown, AddressOf radertangent
        AddHandler grid.KeyDown, AddressOf escapetangent
        AddHandler grid.ControlRemoved, Sub(s, e) If grid.FindForm().ActiveControl Is e.Control Then grid.Focus()
        AddHandler grid.MouseDown, AddressOf radhuvud
    End Sub

    ''' <summary>The row that editing added in the new row, until the current cell or the grid is left.</summary>
    Private tillagdrad As DataGridViewRow

    Private Sub monofalt(ByVal grid As DataGridView, ByVal namn As String, ByVal varde As Object)
        GetType(DataGridView).GetField(namn, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(grid, varde)
    End Sub

    Private Sub monohandelse(ByVal grid As DataGridView, ByVal namn As String, ByVal e As EventArgs)
        Dim lista As ComponentModel.EventHandlerList = GetType(ComponentModel.Component).GetProperty("Events", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(grid)
        Dim handelse As [Delegate] = lista(GetType(DataGridView).GetField(namn & "Event", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing))
        If handelse IsNot Nothing Then handelse.DynamicInvoke(grid, e)
    End Sub

    ''' <summary>While the current cell is in the new row, the grid counts as binding, so Mono adds no data row
    ''' for it. The currency position, which stops at the last data row, may have taken the current cell
    ''' there from the new row; it goes back.</summary>
    Private Sub nyradin(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        Dim grid As DataGridView = sender
        monofalt(grid, "is_binding", e.RowIndex = grid.NewRowIndex)
        If grid.Rows(e.RowIndex) IsNot tillagdrad Then tillagdrad = Nothing
        If e.RowIndex = grid.NewRowIndex AndAlso grid.CurrentCell.RowIndex <> e.RowIndex Then grid.CurrentCell = grid(e.ColumnIndex, e.RowIndex)
    End Sub

    ''' <summary>Editing begins in the new row: it becomes a row of the table, and the row that Mono's grid
    ''' adds for that, last while the grid is without its own new row, is the new row.</summary>
    Private Sub nyradborjar(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs)
        Dim grid As DataGridView = sender
        monofalt(grid, "is_binding", False)
        If e.RowIndex <> grid.NewRowIndex Then Exit Sub
        Dim tabell As DataTable = CType(grid.DataSource, DataView).Table
        monofalt(grid, "editing_row", Nothing)
        tabell.Rows.Add(tabell.NewRow())
        monofalt(grid, "editing_row", grid.Rows(grid.NewRowIndex))
        tillagdrad = grid.Rows(e.RowIndex)
        monohandelse(grid, "UserAddedRow", New DataGridViewRowEventArgs(grid.Rows(grid.NewRowIndex)))
    End Sub

    ''' <summary>Esc, once the cell's edit is given up, gives up the row that editing added, as .NET's grid
    ''' gives up its new row.</summary>
    Private Sub escapetangent(ByVal sender As Object, ByVal e As KeyEventArgs)
        Dim grid As DataGridView = sender
        If e.KeyCode = Keys.Escape AndAlso Not grid.IsCurrentCellInEditMode AndAlso tillagdrad IsNot Nothing AndAlso tillagdrad Is grid.CurrentRow Then
            grid.BindingContext(grid.DataSource).RemoveAt(tillagdrad.Index)
        End If
    End Sub

    ''' <summary>A click on a row's header makes the row current, as in .NET, before Mono selects it.</summary>
    Private Sub radhuvud(ByVal sender As Object, ByVal e As MouseEventArgs)
        Dim grid As DataGridView = sender
        Dim traff As DataGridView.HitTestInfo = grid.HitTest(e.X, e.Y)
        If traff.Type = DataGridViewHitTestType.RowHeader Then grid.CurrentCell = grid(Math.Max(grid.CurrentCellAddress.X, 0), traff.RowIndex)
    End Sub

    ''' <summary>Deletes the selected rows, each between its two events, and leaves none selected for Mono's
    ''' own Delete, which follows this event.</summary>
    Private Sub radertangent(ByVal sender As Object, ByVal e As KeyEventArgs)
        Dim grid As DataGridView = sender
        If e.KeyCode <> Keys.Delete OrElse Not grid.AllowUserToDeleteRows Then Exit Sub
        For Each rad As DataGridViewRow In grid.SelectedRows.Cast(Of DataGridViewRow)().ToList()
            If rad.DataGridView Is grid AndAlso Not rad.IsNewRow Then
                Dim fraga As New DataGridViewRowCancelEventArgs(rad)
                monohandelse(grid, "UserDeletingRow", fraga)
                If Not fraga.Cancel Then
                    grid.BindingContext(grid.DataSource).RemoveAt(rad.Index)
                    monohandelse(grid, "UserDeletedRow", New DataGridViewRowEventArgs(rad))
                End If
            End If
        Next
        grid.ClearSelection()
    End Sub

    ''' <summary>The supplier that getleverantor found, for DagbokF.Skrivatillform.</summary>
    Friend levnr, levnamn As String
    Private senastetimestamp As String = ""

    ''' <summary>An open connection to the program's database.</summary>
    Friend Function Anslutning() As OdbcConnection
        Dim conn As New OdbcConnection("DSN=" & odbcsourcer & "; Database=" & databasnamn & ";Uid=v2000;Pwd=" & odbclosen)
        conn.Open()
        Return conn
    End Function

    ''' <summary>"S": "" for Nothing or DBNull, else the value as text. "T": 0 for Nothing, DBNull or
    ''' empty text, else the value as a number.</summary>
    Public Function nullhantering(ByVal varde As Object, ByVal typ As String)
        If typ = "T" Then
            If varde Is Nothing OrElse IsDBNull(varde) OrElse varde.ToString() = "" Then Return 0
            Return CDbl(varde)
        End If
        If varde Is Nothing OrElse IsDBNull(varde) Then Return ""
        Return varde.ToString()
    End Function

    Public Function BLANKBORT(ByVal s As String)
        Return Trim(s)
    End Function

    Public Function avrund100(ByVal x As Double)
        Return Math.Round(x, 2, MidpointRounding.AwayFromZero)
    End Function

    ''' <summary>A time stamp text that sorts in time order; two calls never give the same text.</summary>
    Public Function gettimestamp()
        Dim s As String = Now.ToString("yyyyMMddHHmmssfffffff")
        If s <= senastetimestamp Then s = (CDec(senastetimestamp) + 1).ToString()
        senastetimestamp = s
        Return s
    End Function

    Public Function kommatillpunkt(ByVal s As String)
        Return Replace(s, ",", ".")
    End Function

    ''' <summary>The amount text padded in front, so amounts end in line.</summary>
    Public Function rightpad(ByVal s As String)
        Return s.PadLeft(16)
    End Function

    ''' <summary>"Ogilltig" when s is not a valid yyyy-mm-dd date, "OK" otherwise.</summary>
    Public Function datumkoll(ByVal s As String)
        Dim d As Date
        If Date.TryParseExact(s, "yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, d) Then Return "OK"
        Return "Ogilltig"
    End Function

    ''' <summary>"Kolla": Next1 of the client's number series serienamn, unchanged; yearbegin and
    ''' yearend from its Senast2. A missing series gives 0 and empty dates.</summary>
    Public Function getnummer(ByVal typ As String, ByVal serienamn As String)
        Dim nummer As Long = 0
        yearbegin = ""
        yearend = ""
        Using conn As OdbcConnection = Anslutning()
            Dim cmd As New OdbcCommand("SELECT next1, senast2 FROM nummerserier WHERE clientid = ? AND serienamn = ?", conn)
            cmd.Parameters.AddWithValue("clientid", KlientID & "")
            cmd.Parameters.AddWithValue("serienamn", serienamn & "")
            Dim dr As OdbcDataReader = cmd.ExecuteReader()
            If dr.Read() Then
                nummer = nullhantering(dr("next1"), "T")
                Dim datum() As String = Split(nullhantering(dr("senast2"), "S") & " ", " ")
                yearbegin = datum(0)
                yearend = datum(1)
            End If
        End Using
        Return nummer
    End Function

    ''' <summary>Sets RKontonamn to the name of the account in the current client's fiscal year, ""
    ''' when there is none, and returns it.</summary>
    Public Function getkontot(ByVal kontonummer As String)
        Using conn As OdbcConnection = Anslutning()
            Dim cmd As New OdbcCommand("SELECT kontonamn FROM kontoplan WHERE clientid = ? AND rakenskapid = ? AND kontonummer = ?", conn)
            cmd.Parameters.AddWithValue("clientid", KlientID & "")
            cmd.Parameters.AddWithValue("rakenskapid", rakenskapID & "")
            cmd.Parameters.AddWithValue("kontonummer", kontonummer & "")
            RKontonamn = nullhantering(cmd.ExecuteScalar(), "S")
        End Using
        Return RKontonamn
    End Function

    ''' <summary>"LikaNamn": finds the supplier whose levnamn is DagbokF.TextTB's text and keeps it for
    ''' DagbokF.Skrivatillform; returns its levnamn, "" when there is none.</summary>
    Public Function getleverantor(ByVal typ As String)
        levnr = ""
        levnamn = ""
        Using conn As OdbcConnection = Anslutning()
            Dim cmd As New OdbcCommand("SELECT levnr, levnamn FROM levreg WHERE levnamn = ?", conn)
            cmd.Parameters.AddWithValue("levnamn", DagbokF.TextTB.Text)
            Dim dr As OdbcDataReader = cmd.ExecuteReader()
            If dr.Read() Then
                levnr = nullhantering(dr("levnr"), "S")
                levnamn = nullhantering(dr("levnamn"), "S")
            End If
        End Using
        Return levnamn
    End Function
End Module
