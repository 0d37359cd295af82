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
