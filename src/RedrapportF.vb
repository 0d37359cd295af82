' The Windows Forms designer half of a form class: it declares the form's controls, print
' documents and private report-state fields, then builds and tears the form down. The fields are
' private but shared by every part of the partial class. New must run InitializeComponent before
' the form is used. Dispose frees the component container before handing off to the base form.
Imports VB = Microsoft.VisualBasic
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class RedrapportF
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers declared with Handles in this class attach automatically whenever
    ''' the field is assigned.
    ''' </summary>
    Friend WithEvents PrintDocument3 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDocument4 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PDFCB As System.Windows.Forms.CheckBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents PrintDocument5 As System.Drawing.Printing.PrintDocument
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents VerifOrdRB As RadioButton
    Friend WithEvents DatumOrdRB As RadioButton
    Friend WithEvents PrintDocument6 As Printing.PrintDocument
    Friend WithEvents UtskrHBT As Button
    Friend WithEvents UtskMalm As Button
    Friend WithEvents Label20 As Label
    Friend WithEvents rakidCB As ComboBox
    Friend WithEvents rakL As Label

    Private utskrifttyp As String
    Private x As Integer
    Private y As Integer
    Private pagenr As Integer
    Private vtimestamp As String
    Private vverifnr As String
    Private vvkonto As String
    Private vkonto As String
    Private radbelopp As Double
    Private rkontogruppC As String
    Private resultat As Double
    Private summagrupp As Double
    Private engang As Integer
    Private dummyb1 As Double
    Private rkontosaldo As Double
    Private saldo As Double
    ''' <summary>
    ''' newpage and oldpage start at 1, while the other numeric fields start at 0.
    ''' </summary>
    Private newpage As Integer = 1
    Private oldpage As Integer = 1
    Private tillfverif As String = ""
    Private dummyb2 As Double
    ''' <summary>
    ''' Visual Basic upper bounds are inclusive, so this is a 351 by 4 array (indices 0–350 and
    ''' 0–3), with every element starting as Nothing.
    ''' </summary>
    Private kontona(350, 3) As String
    Private quit As String
    Private summadebet As Double
    Private summakredit As Double
    Private summagrupp2 As Double
    Private summagrupp3 As Double
    Private resultat2 As Double
    Private nollkoll As Double
    Private resultat3 As Double
    Private startpunkt As Integer
    Private totingaende As Double
    Private senastsaldo As Double
    Private KPingaendbalans As Double
    Private KPutgaende As Double
    Private currentkonto As String = ""
    Private currentverif As String = ""
    Private l As Integer

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally ensures MyBase.Dispose still runs even if disposing the container throws.
        Try
            ' disposing is False on the finalizer path, where managed objects must be left alone;
            ' the Nothing check skips an unassigned container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
