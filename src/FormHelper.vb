' Reuses an already open form of a given type, or creates and shows a new one, then brings it to
' the front and gives it focus. A pending startup target name is read from StartupRequest, mapped
' by name to a form type, and passed through the same open-or-activate path. The name is then
' cleared so it is acted on once.
Imports System.Runtime.InteropServices

Module FormHelper

    Public Sub ApplyAppAppearance(frm As Form)
        ' The icon file is loaded from the executable's folder, and a missing file makes the Icon
        ' constructor throw.
        frm.Icon = New Icon(IO.Path.Combine(Application.StartupPath, "DradariaRED.ico"))
    End Sub
    <DllImport("user32.dll")>
    Private Function SetForegroundWindow(hWnd As IntPtr) As Boolean
    End Function
    ' Generic helper
    Public Sub OpenOrActivateForm(Of T As {Form, New})()
        ' Only the first open instance of T is reused.
        Dim existingForm = Application.OpenForms.OfType(Of T)().FirstOrDefault()

        If existingForm IsNot Nothing Then
            If existingForm.WindowState = FormWindowState.Minimized Then
                existingForm.WindowState = FormWindowState.Normal
            End If

            If Not existingForm.Visible Then existingForm.Show()
        Else
            existingForm = New T()
            existingForm.Show()
        End If

        ' Setting TopMost on and then off raises the window above others without leaving it pinned
        ' on top.
        existingForm.TopMost = True
        existingForm.BringToFront()
        existingForm.Activate()
        SetForegroundWindow(existingForm.Handle)
        existingForm.Focus()
        existingForm.TopMost = False
    End Sub

    ' Central dispatcher
    Public Sub OpenRequestedFormIfAny()
        ' An empty target means no request is pending.
        If StartupRequest.Target = "" Then Exit Sub

        OpenOrActivateFormByName(StartupRequest.Target)
        ' Clearing the target after dispatch stops a later call from reopening the same form.
        StartupRequest.Target = ""
    End Sub

    ' Dispatcher mapping target-name from API to vb-names:
    Public Sub OpenOrActivateFormByName(target As String)
        ' Matching ignores surrounding spaces and letter case, so " dagbokf" selects DagbokF.
        Select Case target.Trim().ToUpper()
            Case "DAGBOKF"
                OpenOrActivateForm(Of DagbokF)()
            Case "LEVRESF"
                OpenOrActivateForm(Of LevresF)()
            Case "LEVREGF"
                OpenOrActivateForm(Of Levregf)()
            Case "KONTOPLANF"
                OpenOrActivateForm(Of KontoplanF)()
            Case "REDRAPPORTF"
                OpenOrActivateForm(Of RedrapportF)()
            Case "STARTMENY"
                OpenOrActivateForm(Of Startmeny)()
            Case Else
                MessageBox.Show("Unknown target: " & target)
        End Select
    End Sub
End Module
