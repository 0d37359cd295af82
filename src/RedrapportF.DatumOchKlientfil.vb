' Loads a client's settings from a text file and the client's numbering series from the database
' into shared MDlib fields, and checks the date text boxes on the report form. ReadClientfil sets
' values such as MDlib.databasnamn and MDlib.KlientID. Getrakid reads those two values to query
' the series and fills MDlib.rid with one suffix per series. GetrakenskapID then scans MDlib.rid
' for the year that holds a given date, so the three are called in that order.
Imports System.Data.Odbc
Imports System.IO
Imports VB = Microsoft.VisualBasic

Partial Public Class RedrapportF
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each of the five date boxes runs the same check: when MDlib.datumkoll answers "Ogilltig", a
    ''' message is shown and focus returns to the same box, so leaving it again repeats the check.
    ''' </summary>
    Private Sub RRtomTB_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles RRtomTB.LostFocus
        If MDlib.datumkoll(RRtomTB.Text) = "Ogilltig" Then
            MessageBox.Show("Ogiltig datum")
            RRtomTB.Focus()
            BringToFront()
            Exit Sub
        End If


    End Sub

    Private Sub MRFromTB_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MRFromTB.LostFocus
        If MDlib.datumkoll(MRFromTB.Text) = "Ogilltig" Then
            MessageBox.Show("Ogiltig datum")
            MRFromTB.Focus()
            BringToFront()
            Exit Sub
        End If

    End Sub

    Private Sub MRTomTB_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MRTomTB.LostFocus
        If MDlib.datumkoll(MRTomTB.Text) = "Ogilltig" Then
            MessageBox.Show("Ogiltig datum")
            MRTomTB.Focus()
            BringToFront()
            Exit Sub
        End If
    End Sub

    Private Sub HBTfromTB_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles HBTfromTB.LostFocus
        If MDlib.datumkoll(HBTfromTB.Text) = "Ogilltig" Then
            MessageBox.Show("Ogiltig datum")
            HBTfromTB.Focus()
            BringToFront()
            Exit Sub
        End If
    End Sub

    Private Sub HBTtomTB_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles HBTtomTB.LostFocus
        If MDlib.datumkoll(HBTtomTB.Text) = "Ogilltig" Then
            MessageBox.Show("Ogiltig datum")
            HBTtomTB.Focus()
            BringToFront()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Returns Object, since no type is declared. For each slot it calls MDlib.getnummer and then
    ''' compares AktDatum with MDlib.yearbegin and MDlib.yearend, so it relies on the values that
    ''' call leaves there.
    ''' </summary>
    Public Function GetrakenskapID(ByVal AktDatum As String)
        Dim i As Integer
        For i = 0 To 25 Step 1
            MDlib.getnummer("Kolla", "Nästa verifnummer " & MDlib.rid(i))
            ' The comparison is between strings, character by character, so the date and the
            ' bounds must share one format for the order to hold.
            If AktDatum >= MDlib.yearbegin And AktDatum <= MDlib.yearend Then
                Exit For
            End If
        Next
        ' If no slot matches, i ends at 26 and the value of rid(26) is returned, a slot Getrakid
        ' clears.
        Return MDlib.rid(i)
    End Function

    ''' <summary>
    ''' Rebuilds MDlib.rid from the nummerserier rows of MDlib.KlientID, keeping only names that
    ''' begin "Nästa veri".
    ''' </summary>
    Public Sub Getrakid()
        Dim connStr As String = "DSN=" & MDlib.odbcsourcer & "; Database=" & MDlib.databasnamn & ";Uid=v2000;Pwd=" & MDlib.odbclosen
        Dim cnn As New OdbcConnection(connStr)
        cnn.Open()
        ' Slots 0 to 30 are cleared, so a client without series leaves no year of another client.
        For l = 0 To 30 Step 1
            MDlib.rid(l) = ""
        Next
        l = 0
        Dim SQL As String = "SELECT * FROM nummerserier "
        SQL = SQL & " Where clientid = ? "
        ' Sorting by name puts equal names next to each other. That lets comparing with the
        ' previous name, without the padding below, skip duplicates.
        SQL = SQL & " order by serienamn"

        Dim command As New OdbcCommand(SQL, cnn)
        ' ODBC binds "?" markers by position, so the order of added parameters matters and the
        ' name "clientid" does not.
        command.Parameters.AddWithValue("clientid", MDlib.KlientID)
        Dim dr As OdbcDataReader = command.ExecuteReader(CommandBehavior.CloseConnection)
        Dim foregaende As String
        foregaende = ""
        If dr.HasRows = False Then
        Else

            Do While (dr.Read())
                ' Names of 10 characters or fewer are only the prefix with no suffix, so they are
                ' skipped.
                If VB.Left(dr("Serienamn"), 10) = "Nästa veri" And Len(dr("Serienamn")) > 10 Then
                    If RTrim(foregaende) = RTrim(dr("Serienamn")) Then
                        Continue Do
                    End If
                    foregaende = dr("Serienamn")
                    ' Shorter names are padded to 19 characters, so Right takes one blank.
                    If Len(foregaende) < 19 Then
                        foregaende = foregaende.PadRight(19)
                    End If
                    ' The prefix "Nästa verifnummer " is 18 characters, so this keeps what follows
                    ' it. For example, "Nästa verifnummer 5" is 19 long and Right(…, 1) gives "5".
                    MDlib.rid(l) = MDlib.BLANKBORT(VB.Right(foregaende, Len(foregaende) - 18))
                    l = l + 1

                End If

            Loop

            ' A single blank marks the slot after the last series. Later slots keep the "" set by
            ' the clearing loop.
            MDlib.rid(l) = " "

        End If
        cnn.Close()


    End Sub
    ''' <summary>
    ''' Reads the file one line at a time. Each line whose start matches a key sets one MDlib field,
    ''' so a key that appears twice keeps its last value. Keys that are missing leave their fields
    ''' unchanged. Returns the string "1" as an Object.
    ''' </summary>
    Public Function ReadClientfil(ByVal fil As String)

        For Each line As String In File.ReadLines(fil)


            ' Every line is echoed to the console except the one starting "Lö", which holds
            ' MDlib.losen.
            If VB.Left(line, 2) <> "Lö" Then Console.WriteLine(line)
            ' The value starts at the key length plus 2, which skips one separator. "MenyVersion"
            ' is 11 long, so reading starts at 13. Mid gives "" when the line is shorter than
            ' that.
            If VB.Left(line, 11) = "MenyVersion" Then MDlib.menuversion = MDlib.BLANKBORT(VB.Mid(line, 13, 50))
                If VB.Left(line, 7) = "Invoice" Then MDlib.invoicepr = MDlib.BLANKBORT(VB.Mid(line, 9, 50))
                If VB.Left(line, 8) = "Standard" Then MDlib.standardpr = MDlib.BLANKBORT(VB.Mid(line, 10, 50))
                If VB.Left(line, 4) = "Pack" Then MDlib.packpr = MDlib.BLANKBORT(VB.Mid(line, 6, 50))
                If VB.Left(line, 8) = "Delivery" Then MDlib.deliverypr = MDlib.BLANKBORT(VB.Mid(line, 10, 50))
                If VB.Left(line, 4) = "Bill" Then MDlib.billpr = MDlib.BLANKBORT(VB.Mid(line, 6, 50))
                If VB.Left(line, 3) = "PDF" Then MDlib.pdfpr = MDlib.BLANKBORT(VB.Mid(line, 5, 50))
                If VB.Left(line, 7) = "PostPak" Then MDlib.postpr = MDlib.BLANKBORT(VB.Mid(line, 9, 50))
                If VB.Left(line, 8) = "Reminder" Then MDlib.paminpr = MDlib.BLANKBORT(VB.Mid(line, 10, 50))
                If VB.Left(line, 8) = "Wagespec" Then MDlib.lonbeskpr = MDlib.BLANKBORT(VB.Mid(line, 10, 50))
                If VB.Left(line, 7) = "Telefax" Then MDlib.telefaxpr = MDlib.BLANKBORT(VB.Mid(line, 9, 50))
                If VB.Left(line, 7) = "Bestskr" Then MDlib.bestpr = MDlib.BLANKBORT(VB.Mid(line, 9, 50))
                If VB.Left(line, 8) = "Timecard" Then MDlib.timecardpr = MDlib.BLANKBORT(VB.Mid(line, 10, 50))
                If VB.Left(line, 10) = "DefaultRef" Then MDlib.defaultref = MDlib.BLANKBORT(VB.Mid(line, 12, 50))
                If VB.Left(line, 10) = "DefaultDoc" Then MDlib.defaultDoc = MDlib.BLANKBORT(VB.Mid(line, 12, 50))
                If VB.Left(line, 11) = "StationType" Then MDlib.stationtype = MDlib.BLANKBORT(VB.Mid(line, 13, 50))
                If VB.Left(line, 8) = "Calender" Then MDlib.calbok = MDlib.BLANKBORT(VB.Mid(line, 10, 20))
                If VB.Left(line, 10) = "Kvittorems" Then MDlib.kvittorems = MDlib.BLANKBORT(VB.Mid(line, 12, 50))
                If VB.Left(line, 9) = "Startutsk" Then MDlib.startutsk = MDlib.BLANKBORT(VB.Mid(line, 11, 50))
                If VB.Left(line, 10) = "Fraktsedel" Then MDlib.fraktsedpr = MDlib.BLANKBORT(VB.Mid(line, 12, 50))
                If VB.Left(line, 11) = "Kolliadress" Then MDlib.kolliadrpr = MDlib.BLANKBORT(VB.Mid(line, 13, 50))
                If VB.Left(line, 10) = "Farliggods" Then MDlib.farliggodspr = MDlib.BLANKBORT(VB.Mid(line, 12, 50))

                ' Only one character is taken for this value.
                If VB.Left(line, 7) = "Stdmoms" Then MDlib.stdmoms = MDlib.BLANKBORT(VB.Mid(line, 9, 1))
                If VB.Left(line, 12) = "Databasename" Then MDlib.databasnamn = MDlib.BLANKBORT(VB.Mid(line, 14, 50))
                If VB.Left(line, 11) = "KundDokMapp" Then MDlib.kunddokmapp = MDlib.BLANKBORT(VB.Mid(line, 13, 50))
                If VB.Left(line, 10) = "LevDokMapp" Then MDlib.levdokmapp = MDlib.BLANKBORT(VB.Mid(line, 12, 50))
                If VB.Left(line, 6) = "Offert" Then MDlib.offertpr = MDlib.BLANKBORT(VB.Mid(line, 8, 50))
                If VB.Left(line, 10) = "StationsID" Then MDlib.stationsid = MDlib.BLANKBORT(VB.Mid(line, 12, 50))
                ' KlientID is the value Getrakid uses to select the client's series.
                If VB.Left(line, Len("ClientID")) = "ClientID" Then MDlib.KlientID = MDlib.BLANKBORT(VB.Mid(line, Len("ClientID") + 2, 50))
                If VB.Left(line, 2) = "Lö" Then MDlib.losen = MDlib.BLANKBORT(VB.Mid(line, Len("Lösen") + 2, 50))
                If VB.Left(line, 6) = "PersID" Then MDlib.PersonligID = MDlib.BLANKBORT(VB.Mid(line, Len("PersID") + 2, 50))
                If VB.Left(line, Len("Tid")) = "Tid" Then MDlib.tid = MDlib.BLANKBORT(VB.Mid(line, Len("Tid") + 2, 20))
                ' Adding 3 skips two characters after "Spar", and only 4 characters are kept.
                If VB.Left(line, Len("Spar")) = "Spar" Then MDlib.spar = MDlib.BLANKBORT(VB.Mid(line, Len("Spar") + 3, 4))

        Next line

        Return "1"


    End Function

End Class
