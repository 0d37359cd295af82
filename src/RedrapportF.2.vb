Partial Public Class RedrapportF
    Inherits System.Windows.Forms.Form


    Public Sub HBtomTB_LostFocus(sender As Object, e As System.EventArgs) Handles HBtomTB.LostFocus
        ' This must match the exact text datumkoll returns. Focus goes back so an invalid date is
        ' corrected before moving on.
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
        ' The "/" operator gives a Double, which is rounded when assigned to Top and Left, so the
        ' form is centred on the primary screen's working area to the nearest pixel.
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

        ' This stops at the first entry of length 0 or 1, so entries after such a gap are never
        ' listed.
        While Len(rid(i)) > 1
            rakidCB.Items.Add(rid(i))
            i += 1
        End While
        rakidCB.Text = rakenskapID
        rakL.Text = rakenskapID
        rakenskapID = rakL.Text

        ' The default upper voucher bound is one less than the next voucher number for the year,
        ' e.g. 125 gives 124.
        DBTomTB.Text = getnummer("Kolla", "Nästa verifnummer " & rakenskapID) - 1

        Huvud.Text = Prognamn & " - Redovisningsrapporter År:" & rakenskapID
        Dim idag As String

        idag = today
        ' This is a text comparison, so it is correct only for a date format whose text order is
        ' date order. It keeps every default within the chosen fiscal year.
        If idag > yearend Then idag = yearend
        HBtomTB.Text = idag
        BRtomTB.Text = idag
        RRtomTB.Text = idag
        DBfromTB.Text = 1
        Kol1TB.Text = idag
        Kol2TB.Text = idag
        Kol3TB.Text = idag

        ' This keeps the first eight characters (year and month, as in yyyy-mm-dd) and appends
        ' "01" to give the first day of that month.
        MRFromTB.Text = Microsoft.VisualBasic.Left(idag, 8) & "01"
        MRTomTB.Text = idag
        HBTfromTB.Text = yearbegin
        HBTtomTB.Text = idag
        HBTKontoFromTB.Text = "1910"
        HBTkontotomTB.Text = "1940"

        'Dessa variabler måste läsas in varje gång man går in för att uppdatera med klient mm.
        vtimestamp = ""
        vkonto = ""
        rkontogruppC = ""

        If specialversion = "Dravimex" Then
            UtskMalm.Visible = True
        Else
            UtskMalm.Visible = False
        End If

    End Sub

    Private Sub UtskriftdagbokB_Click(sender As System.Object, e As System.EventArgs) Handles UtskriftdagbokB.Click
        ' Skriver ut dagboken


        vverifnr = ""
        utskrifttyp = "Dagbok"
        If PDFCB.Checked Then
            ' The printer is set on every click because PrintDocument1 is shared by both preview
            ' and direct printing.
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
            PrintDocument1.PrinterSettings.Copies = 1
            PrintDocument1.Print()
        End If
        ' ShowDialog is modal, so this reset runs only after the preview closes.
        vkonto = ""
    End Sub


End Class
