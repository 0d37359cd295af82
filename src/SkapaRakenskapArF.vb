' Copies a client's kontoplan rows stored under the id in rakenskapID into the id typed in
' RAKIDTB, then resets two nummerserier rows for that id. Clicking SkapaB runs readkonton, which
' loads every matching row into the shared Kontona array and sets l, and then infogakonto, which
' deletes the target rows and inserts one row per loaded entry. That order is required because
' infogakonto reads only the array and never the database. Each of the two nummerserier methods
' replaces one named row whose name ends with the RAKIDTB text and whose Senast2 holds the two
' date boxes, and every method opens its own ODBC connection from the shared DSN and database
' globals.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Math
Imports System.Data.Odbc

Public Class SkapaRakenskapArF
    ''' <summary>
    ''' Rows 1 to l-1 hold the loaded accounts and columns 1 to 27 follow the column order read in
    ''' readkonton, with index 0 unused in both dimensions. The upper bound of 2000 means a 2001st
    ''' source row raises an index error.
    ''' </summary>
    Dim Kontona(2000, 27)
    ''' <summary>
    ''' Next free row in Kontona, so it ends one past the last loaded row and infogakonto loops to l
    ''' - 1.
    ''' </summary>
    Dim l As Integer
    Private Sub SkapaRakenskapArF_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Hämta information om visa skärms area och dess inne höjd och bredd

        Dim screen As Rectangle = Windows.Forms.Screen.PrimaryScreen.WorkingArea

        ' Ställ in  Aktuell skärms - Center

        Me.Top = screen.Height / 2 - Me.Height / 2
        ' Centres the form on the working area, so for a height of 1040 and a form height of 400
        ' Top becomes 520 - 200 = 320.
        Me.Left = screen.Width / 2 - Me.Width / 2
        Ver.Text = "Version: " & vernr
        Huvud.Text = Prognamn + " - Skapa räkenskapsår"
        datum.Text = today
        KlientIdl.Text = "KlientID:" + KlientID
        odbcsource.Text = "ODBCsource:" + odbcsourcer
        databas.Text = "Databasnamn:" + databasnamn
        Gnamn.Text = Firmanamn
        ' Keeps the first five characters of today, so a value in yyyy-MM-dd form gives the first
        ' and last day of that year here, and RAKIDTB gets its first four characters as the
        ' default id.
        FromTB.Text = Strings.Left(today, 5) + "01-01"
        TOMTB.Text = Strings.Left(today, 5) + "12-31"
        RAKIDTB.Text = Strings.Left(today, 4)
    End Sub

    Private Sub AvslutaK_Click(sender As Object, e As EventArgs) Handles AvslutaK.Click
        Me.Close()
    End Sub

    Private Sub SkapaB_Click(sender As Object, e As EventArgs) Handles SkapaB.Click
        ' The steps run in this fixed order because infogakonto depends on the Kontona and l
        ' values that readkonton leaves behind.
        Cursor = Cursors.WaitCursor
        readkonton()
        infogakonto()
        Call skrivatillnummerserier()
        Call skrivatillnummerserierLevdagb()
        Cursor = Cursors.Arrow
    End Sub
    ''' <summary>
    ''' Replaces the target id's account plan with the rows held in Kontona, using one connection
    ''' for the delete and every insert.
    ''' </summary>
    Sub infogakonto()
        Dim myConnection As OdbcConnection
        Dim cSQLString As String
        Dim connStr As String = "DSN=" & odbcsourcer & "; Database=" & databasnamn & ";Uid=v2000;Pwd=" & odbclosen

        myConnection = New OdbcConnection(connStr)

        ' Using closes the connection also when a delete or insert fails.
        Using myConnection
            myConnection.Open()

            ' Deleting first means a rerun for the same id and client replaces rows instead of
            ' duplicating them. When readkonton found no rows, l stays 1, the loop below never
            ' runs, and the target is left empty.
            cSQLString = "DELETE FROM kontoplan "
            cSQLString += (" where rakenskapid = ? ")
            cSQLString += (" And ClientID = ? ")

            Dim f1 As String
            Dim v1 As String
            Dim myCommand As New OdbcCommand(cSQLString, myConnection)
            myCommand.Parameters.AddWithValue("rakenskapid", RAKIDTB.Text)
            myCommand.Parameters.AddWithValue("ClientID", "" & KlientID)
            myCommand.ExecuteNonQuery()
            ' When rakenskapID already equals RAKIDTB, this still reproduces the rows because they
            ' were read into memory before the delete.
            For x As Integer = 1 To l - 1
                ' ODBC binds ? markers by position, not by name, so p must be filled in exactly
                ' the order the ? markers are appended to v1.
                Dim p As New List(Of Object)
                f1 = ""
                v1 = ""

                cSQLString = "INSERT INTO kontoplan "

                f1 += "ClientId,"
                v1 += "?,"
                p.Add("" & KlientID)
                f1 += "mytimestamp,"
                v1 += "?,"
                ' gettimestamp is called once per row, so each inserted row gets its own value.
                p.Add("" & gettimestamp())
                f1 += "RakenskapID,"
                v1 += "?,"
                p.Add(RAKIDTB.Text)
                f1 += "kontonummer,"
                v1 += "?,"
                p.Add("" & Kontona(x, 1))
                f1 += "Kontonamn,"
                v1 += "?,"
                p.Add("" & Kontona(x, 2))
                f1 += "Kontogrupp,"
                v1 += "?,"
                p.Add("" & Kontona(x, 3))
                f1 += "Undergrupp,"
                v1 += "?,"
                p.Add("" & Kontona(x, 4))
                f1 += "Momstyp,"
                ' Columns 5 to 19 pass through kommatillpunkt and go into the statement text
                ' itself rather than into p. This keeps the count of ? markers at 15, matching the
                ' 15 entries added to p.
                v1 = v1 + kommatillpunkt(Kontona(x, 5)) + ","
                f1 += "Kalkyl,"
                v1 = v1 + kommatillpunkt(Kontona(x, 6)) + ","
                f1 += "Ingaendebalans,"
                v1 = v1 + kommatillpunkt(Kontona(x, 7)) + ","
                f1 += "Janbudget,"
                v1 = v1 + kommatillpunkt(Kontona(x, 8)) + ","
                f1 += "Febbudget,"
                v1 = v1 + kommatillpunkt(Kontona(x, 9)) + ","
                f1 += "Marsbudget,"
                v1 = v1 + kommatillpunkt(Kontona(x, 10)) + ","
                f1 += "Aprilbudget,"
                v1 = v1 + kommatillpunkt(Kontona(x, 11)) + ","
                f1 += "Majbudget,"
                v1 = v1 + kommatillpunkt(Kontona(x, 12)) + ","
                f1 += "Junibudget,"
                v1 = v1 + kommatillpunkt(Kontona(x, 13)) + ","
                f1 += "Julibudget,"
                v1 = v1 + kommatillpunkt(Kontona(x, 14)) + ","
                f1 += "Augbudget,"
                v1 = v1 + kommatillpunkt(Kontona(x, 15)) + ","
                f1 += "Septbudget,"
                v1 = v1 + kommatillpunkt(Kontona(x, 16)) + ","
                f1 += "Oktbudget,"
                v1 = v1 + kommatillpunkt(Kontona(x, 17)) + ","
                f1 += "Novbudget,"
                v1 = v1 + kommatillpunkt(Kontona(x, 18)) + ","
                f1 += "Decbudget,"
                v1 = v1 + kommatillpunkt(Kontona(x, 19)) + ","
                f1 += "Motkonto1,"
                v1 += "?,"
                p.Add("" & Kontona(x, 20))
                f1 += "Motkonto1f,"
                v1 += "?,"
                p.Add("" & Kontona(x, 21))
                f1 += "Motkonto2,"
                v1 += "?,"
                p.Add("" & Kontona(x, 22))
                f1 += "Motkonto2f,"
                v1 += "?,"
                p.Add("" & Kontona(x, 23))
                f1 += "Motkonto3,"
                v1 += "?,"
                p.Add("" & Kontona(x, 24))
                f1 += "Motkonto3f,"
                v1 += "?,"
                p.Add("" & Kontona(x, 25))
                f1 += "Snabbkod,"
                v1 += "?,"
                p.Add("" & Kontona(x, 26))
                f1 += "Refkonto"
                v1 += "?"
                p.Add("" & Kontona(x, 27))
                ' Produces INSERT INTO kontoplan (ClientId,...,Refkonto) VALUES (...), naming 30
                ' columns: the 27 from Kontona plus client, timestamp and target id.
                cSQLString += ("(" & f1 & ") VALUES (" & v1 & ");")
                ' A fresh command per row keeps the parameters of earlier rows from piling up on
                ' the same object.
                myCommand = New OdbcCommand(cSQLString, myConnection)
                For Each pv As Object In p
                    myCommand.Parameters.AddWithValue("?", pv)
                Next
                myCommand.ExecuteNonQuery()
            Next
            myConnection.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Loads every kontoplan row of the current client and rakenskapID into Kontona, resetting l,
    ''' and must run before infogakonto.
    ''' </summary>
    Sub readkonton()
        Dim myConnection As OdbcConnection
        Dim connStr As String = "DSN=" & odbcsourcer & "; Database=" & databasnamn & ";Uid=v2000;Pwd=" & odbclosen
        Dim cSQLString As String = ""

        myConnection = New OdbcConnection(connStr)

        myConnection.Open()
        cSQLString = "SELECT *  FROM Kontoplan "
        cSQLString += "Where ClientId = ? "
        cSQLString += (" AND rakenskapID = ? ")
        ' Sorting by kontonummer makes infogakonto insert the accounts in ascending account order.
        cSQLString += " ORDER BY kontonummer ASC;"

        Dim myCommand As New OdbcCommand(cSQLString, myConnection)
        myCommand.Parameters.AddWithValue("ClientId", "" & KlientID)
        ' The source id comes from the rakenskapID global, not from RAKIDTB, so the rows are read
        ' from the current id and written to the typed one.
        myCommand.Parameters.AddWithValue("rakenskapID", "" & rakenskapID)
        ' CloseConnection makes closing myReader, which Using does also when a read fails, close
        ' myConnection.
        Using myReader As OdbcDataReader = myCommand.ExecuteReader(CommandBehavior.CloseConnection)
            ' Starting at 1 leaves row 0 unused. For example, three rows fill rows 1 to 3 and
            ' leave l at 4.
            l = 1
            Do While myReader.Read
                Kontona(l, 1) = nullhantering(myReader.Item("kontonummer"), "S")
                Kontona(l, 2) = nullhantering(myReader.Item("kontonamn"), "S")
                Kontona(l, 3) = nullhantering(myReader.Item("Kontogrupp"), "S")
                Kontona(l, 4) = nullhantering(myReader.Item("Undergrupp"), "S")
                ' Columns 5 to 19 are read with the T argument, and they are the same columns
                ' infogakonto passes through kommatillpunkt. All the others use S.
                Kontona(l, 5) = nullhantering(myReader.Item("Momstyp"), "T")
                Kontona(l, 6) = nullhantering(myReader.Item("Kalkyl"), "T")
                Kontona(l, 7) = nullhantering(myReader.Item("Ingaendebalans"), "T")
                Kontona(l, 8) = nullhantering(myReader.Item("Janbudget"), "T")
                Kontona(l, 9) = nullhantering(myReader.Item("Febbudget"), "T")
                Kontona(l, 10) = nullhantering(myReader.Item("Marsbudget"), "T")
                Kontona(l, 11) = nullhantering(myReader.Item("Aprilbudget"), "T")
                Kontona(l, 12) = nullhantering(myReader.Item("Majbudget"), "T")
                Kontona(l, 13) = nullhantering(myReader.Item("Junibudget"), "T")
                Kontona(l, 14) = nullhantering(myReader.Item("Julibudget"), "T")
                Kontona(l, 15) = nullhantering(myReader.Item("Augbudget"), "T")
                Kontona(l, 16) = nullhantering(myReader.Item("Septbudget"), "T")
                Kontona(l, 17) = nullhantering(myReader.Item("Oktbudget"), "T")
                Kontona(l, 18) = nullhantering(myReader.Item("Novbudget"), "T")
                Kontona(l, 19) = nullhantering(myReader.Item("Decbudget"), "T")
                Kontona(l, 20) = nullhantering(myReader.Item("Motkonto1"), "S")
                Kontona(l, 21) = nullhantering(myReader.Item("Motkonto1f"), "S")
                Kontona(l, 22) = nullhantering(myReader.Item("Motkonto2"), "S")
                Kontona(l, 23) = nullhantering(myReader.Item("Motkonto2f"), "S")
                Kontona(l, 24) = nullhantering(myReader.Item("Motkonto3"), "S")
                Kontona(l, 25) = nullhantering(myReader.Item("Motkonto3f"), "S")
                Kontona(l, 26) = nullhantering(myReader.Item("Snabbkod"), "S")
                Kontona(l, 27) = nullhantering(myReader.Item("Refkonto"), "S")
                l += 1

            Loop
            myReader.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Replaces the series row named Nästa verifnummer plus the RAKIDTB text for this client, so
    ''' that running it again still leaves exactly one such row.
    ''' </summary>
    Sub skrivatillnummerserier()
        Dim myConnection As OdbcConnection
        Dim cSQLString As String
        Dim connStr As String = "DSN=" & odbcsourcer & "; Database=" & databasnamn & ";Uid=v2000;Pwd=" & odbclosen

        myConnection = New OdbcConnection(connStr)

        Using myConnection
            myConnection.Open()


            cSQLString = "DELETE FROM nummerserier "
            cSQLString += (" Where serienamn = ? ")
            cSQLString += (" And ClientID = ? ")

            Dim f1, v1 As String
            Dim myCommand As New OdbcCommand(cSQLString, myConnection)
            myCommand.Parameters.AddWithValue("serienamn", "Nästa verifnummer " & RAKIDTB.Text)
            myCommand.Parameters.AddWithValue("ClientID", "" & KlientID)
            myCommand.ExecuteNonQuery()
            f1 = ""
            v1 = ""

            cSQLString = "INSERT INTO nummerserier "

            f1 += "ClientId,"
            v1 += "?,"
            f1 += "Serienamn,"
            v1 += "?,"
            f1 += "Next1,"
            ' Next1 is written as the literal 1, so only three ? markers remain, bound in the
            ' order ClientId, Serienamn and Senast2.
            v1 += "1,"
            f1 += "Senast2"
            v1 += "?"
            cSQLString += ("(" & f1 & ") VALUES (" & v1 & ");")
            myCommand = New OdbcCommand(cSQLString, myConnection)
            myCommand.Parameters.AddWithValue("ClientId", "" & KlientID)
            ' This name must match the one used in the delete above, or a rerun would add a second
            ' row instead of replacing the first.
            myCommand.Parameters.AddWithValue("Serienamn", "Nästa verifnummer " & RAKIDTB.Text)
            ' Senast2 stores the two date box texts joined by one space, exactly as typed.
            myCommand.Parameters.AddWithValue("Senast2", FromTB.Text & " " & TOMTB.Text)
            myCommand.ExecuteNonQuery()
            myConnection.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Works the same way as skrivatillnummerserier but for the row named Nästa levdagboknr plus
    ''' the RAKIDTB text, again starting Next1 at 1.
    ''' </summary>
    Sub skrivatillnummerserierLevdagb()
        Dim myConnection As OdbcConnection
        Dim cSQLString As String
        Dim connStr As String = "DSN=" & odbcsourcer & "; Database=" & databasnamn & ";Uid=v2000;Pwd=" & odbclosen

        myConnection = New OdbcConnection(connStr)

        Using myConnection
            myConnection.Open()


            cSQLString = "DELETE FROM nummerserier "
            cSQLString += (" Where serienamn = ? ")
            cSQLString += (" And ClientID = ? ")

            Dim f1, v1 As String
            Dim myCommand As New OdbcCommand(cSQLString, myConnection)
            myCommand.Parameters.AddWithValue("serienamn", "Nästa levdagboknr " & RAKIDTB.Text)
            myCommand.Parameters.AddWithValue("ClientID", "" & KlientID)
            myCommand.ExecuteNonQuery()
            f1 = ""
            v1 = ""

            cSQLString = "INSERT INTO nummerserier "

            f1 += "ClientId,"
            v1 += "?,"
            f1 += "Serienamn,"
            v1 += "?,"
            f1 += "Next1,"
            v1 += "1,"
            f1 += "Senast2"
            v1 += "?"
            cSQLString += ("(" & f1 & ") VALUES (" & v1 & ");")
            myCommand = New OdbcCommand(cSQLString, myConnection)
            myCommand.Parameters.AddWithValue("ClientId", "" & KlientID)
            myCommand.Parameters.AddWithValue("Serienamn", "Nästa levdagboknr " & RAKIDTB.Text)
            ' Uses the same combined date text as the other series, so both rows for one id carry
            ' identical Senast2 values.
            myCommand.Parameters.AddWithValue("Senast2", FromTB.Text & " " & TOMTB.Text)
            myCommand.ExecuteNonQuery()
            myConnection.Close()
        End Using
    End Sub
End Class
