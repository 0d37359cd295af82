Imports System.Data.Odbc
Imports System.IO
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>What the tests share: the start settings, the database, handlers, dialogs and the PDF printer.</summary>
Public Module Hjalp
    Public Const PdfMapp As String = "/var/spool/cups-pdf/out"

    ''' <summary>Reads the start settings as Sub Main does and closes what an earlier test left open.</summary>
    Public Sub Borja()
        Program.LasInstallningar(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ZENMEVAN.ini"))
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
    End Sub

    ''' <summary>Runs a form's own event handler, as the event would.</summary>
    Public Sub Kor(ByVal form As Object, ByVal handler As String, Optional ByVal e As EventArgs = Nothing)
        Dim m As MethodInfo = form.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance)
        Try
            m.Invoke(form, {form, If(e, EventArgs.Empty)})
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Sub

    ''' <summary>Runs one of the grid's own input methods, as the mouse or a key does.</summary>
    Private Sub Rutnat(ByVal grid As DataGridView, ByVal metod As String, ByVal e As EventArgs)
        Try
            GetType(DataGridView).GetMethod(metod, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, {e})
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Sub

    ''' <summary>A mouse click on a cell of the grid; column -1 is the row's header.</summary>
    Public Sub Klicka(ByVal grid As DataGridView, ByVal kolumn As Integer, ByVal rad As Integer)
        Dim ruta As Rectangle = grid.GetCellDisplayRectangle(kolumn, rad, False)
        Dim mus As New MouseEventArgs(MouseButtons.Left, 1, ruta.X + 5, ruta.Y + 5, 0)
        Rutnat(grid, "OnMouseDown", mus)
        Rutnat(grid, "OnMouseUp", mus)
    End Sub

    ''' <summary>A key pressed in the grid: its KeyDown, then the grid's own key processing.</summary>
    Public Sub Tangent(ByVal grid As DataGridView, ByVal tangent As Keys)
        Rutnat(grid, "OnKeyDown", New KeyEventArgs(tangent))
    End Sub

    ''' <summary>Text typed into the current cell, which its first key puts in edit mode, then a key.</summary>
    Public Sub Skriv(ByVal grid As DataGridView, ByVal text As String, ByVal sist As Keys)
        grid.BeginEdit(True)
        grid.EditingControl.Text = text
        Tangent(grid, sist)
    End Sub

    ''' <summary>Runs the action; each message box it shows is answered with svar and each print preview
    ''' is rendered and closed. Returns the message texts and "Förhandsgranskning: N sidor" per preview.</summary>
    Public Function Svara(ByVal action As Action, Optional ByVal svar As DialogResult = DialogResult.OK) As List(Of String)
        Dim sett As New List(Of String)
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If f.GetType().Name = "MessageBoxForm" Then
                        sett.Add(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
                        f.DialogResult = svar
                    ElseIf TypeOf f Is PrintPreviewDialog AndAlso f.Visible Then
                        Dim c As PrintPreviewControl = DirectCast(f, PrintPreviewDialog).PrintPreviewControl
                        Dim falt As FieldInfo = GetType(PrintPreviewControl).GetField("page_infos", BindingFlags.NonPublic Or BindingFlags.Instance)
                        If falt.GetValue(c) Is Nothing Then GetType(PrintPreviewControl).GetMethod("GeneratePreview", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, Nothing)
                        sett.Add("Förhandsgranskning: " & falt.GetValue(c).Length & " sidor")
                        f.Close()
                    End If
                Next
            End Sub
        t.Start()
        Try
            action()
        Finally
            t.Dispose()
        End Try
        Return sett
    End Function

    ''' <summary>Runs a print to the PDF printer and returns the text of the PDF it wrote.</summary>
    Public Function Pdf(ByVal action As Action, Optional ByVal svar As DialogResult = DialogResult.OK) As String
        Dim fore As New HashSet(Of String)(Directory.GetFiles(PdfMapp))
        Svara(action, svar)
        For i As Integer = 1 To 120
            Dim ny As String = Directory.GetFiles(PdfMapp).FirstOrDefault(Function(n) Not fore.Contains(n))
            If ny IsNot Nothing AndAlso New FileInfo(ny).Length > 0 Then
                Threading.Thread.Sleep(500)
                Dim p As Process = Process.Start(New ProcessStartInfo("pdftotext", "-layout """ & ny & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                Dim text As String = p.StandardOutput.ReadToEnd()
                p.WaitForExit()
                Return text
            End If
            Threading.Thread.Sleep(500)
        Next
        Throw New TimeoutException("Ingen PDF skrevs")
    End Function

    ''' <summary>Runs SQL against the program's database with ? parameters; returns the first value.</summary>
    Public Function Sql(ByVal fraga As String, ParamArray ByVal varden() As Object) As Object
        Using conn As OdbcConnection = Anslutning()
            Dim cmd As New OdbcCommand(fraga, conn)
            For Each v As Object In varden
                cmd.Parameters.AddWithValue("?", v)
            Next
            Return cmd.ExecuteScalar()
        End Using
    End Function
End Module
