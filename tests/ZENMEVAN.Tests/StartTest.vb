Imports System.IO
Imports System.Text.RegularExpressions

Public Class StartTest
    Private Shared ReadOnly Exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ZENMEVAN.exe")
    Private Const Meny As String = "ZENMEVAN 1.0 - Exempelföretaget AB"

    ''' <summary>The titles of the top-level windows on the display, the front one first.</summary>
    Private Shared Function Fonster() As List(Of String)
        Dim p As Process = Process.Start(New ProcessStartInfo("xwininfo", "-root -children") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim text As String = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        ' Keeps each child line that has a hex window id and a quoted title; windows without a
        ' title are skipped.
        Return Regex.Matches(text, "^\s+0x\w+ ""(.*)"":", RegexOptions.Multiline).Cast(Of Match)().Select(Function(m) m.Groups(1).Value).ToList()
    End Function

    Private Shared Function Starta(ByVal argument As String) As Process
        ' The executable path is quoted, and the argument names the window to open.
        Return Process.Start(New ProcessStartInfo("mono", """" & Exe & """ " & argument) With {.UseShellExecute = False, .RedirectStandardOutput = True})
    End Function

    <Fact>
    Public Sub ProgrammetVisarStartmenyMedIkonOchBegartFonsterFramfortEnEndaGang()
        Borja()
        Dim forsta As Process = Starta("levregf")
        Try
            Dim titlar As List(Of String) = Nothing
            ' Polls every half second, for up to 30 seconds, until both windows appear.
            For i As Integer = 1 To 60
                Threading.Thread.Sleep(500)
                titlar = Fonster()
                If titlar.Contains(Meny) AndAlso titlar.Contains("Leverantörsregister") Then Exit For
            Next
            ' The requested window must stand in front of the menu; the list of titles becomes the
            ' failure message.
            Assert.True(titlar.IndexOf("Leverantörsregister") >= 0 AndAlso titlar.IndexOf("Leverantörsregister") < titlar.IndexOf(Meny), String.Join(", ", titlar))

            Dim xprop As Process = Process.Start(New ProcessStartInfo("xprop", "-name """ & Meny & """ _NET_WM_ICON") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            ' The menu window carries a 16 x 16 icon.
            Assert.Contains("Icon (16 x 16)", xprop.StandardOutput.ReadToEnd())

            Dim andra As Process = Starta("KONTOPLANF")
            ' The second start must exit on its own within 30 seconds, leaving a single menu and
            ' no Kontoplan window.
            Assert.True(andra.WaitForExit(30000))
            Assert.Equal(1, Fonster().Where(Function(t) t = Meny).Count())
            Assert.DoesNotContain("Kontoplan", Fonster())
        Finally
            ' The first instance keeps running until it is killed, so it is ended here even when
            ' an assertion fails.
            forsta.Kill()
        End Try
    End Sub
End Class
