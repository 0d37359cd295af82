<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GrundinfoF
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.InfoL = New System.Windows.Forms.Label()
        Me.AvslutaK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'InfoL
        '
        Me.InfoL.Location = New System.Drawing.Point(20, 20)
        Me.InfoL.Name = "InfoL"
        Me.InfoL.Size = New System.Drawing.Size(360, 110)
        Me.InfoL.TabIndex = 0
        '
        'AvslutaK
        '
        Me.AvslutaK.Location = New System.Drawing.Point(282, 140)
        Me.AvslutaK.Name = "AvslutaK"
        Me.AvslutaK.Size = New System.Drawing.Size(98, 25)
        Me.AvslutaK.TabIndex = 1
        Me.AvslutaK.Text = "Avsluta"
        '
        'GrundinfoF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(400, 180)
        Me.Controls.Add(Me.AvslutaK)
        Me.Controls.Add(Me.InfoL)
        Me.Name = "GrundinfoF"
        Me.Text = "Grundinformation"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents InfoL As System.Windows.Forms.Label
    Friend WithEvents AvslutaK As System.Windows.Forms.Button
End Class
