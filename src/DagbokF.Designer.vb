<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DagbokF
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextTB = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.FaktNRTB = New System.Windows.Forms.TextBox()
        Me.AvslutaK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(20, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Text"
        '
        'TextTB
        '
        Me.TextTB.Location = New System.Drawing.Point(110, 20)
        Me.TextTB.Name = "TextTB"
        Me.TextTB.Size = New System.Drawing.Size(300, 20)
        Me.TextTB.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(20, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Fakturanr"
        '
        'FaktNRTB
        '
        Me.FaktNRTB.Location = New System.Drawing.Point(110, 50)
        Me.FaktNRTB.Name = "FaktNRTB"
        Me.FaktNRTB.Size = New System.Drawing.Size(150, 20)
        Me.FaktNRTB.TabIndex = 3
        '
        'AvslutaK
        '
        Me.AvslutaK.Location = New System.Drawing.Point(312, 90)
        Me.AvslutaK.Name = "AvslutaK"
        Me.AvslutaK.Size = New System.Drawing.Size(98, 25)
        Me.AvslutaK.TabIndex = 4
        Me.AvslutaK.Text = "Avsluta"
        '
        'DagbokF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(430, 130)
        Me.Controls.Add(Me.AvslutaK)
        Me.Controls.Add(Me.FaktNRTB)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextTB)
        Me.Controls.Add(Me.Label1)
        Me.Name = "DagbokF"
        Me.Text = "Dagbok"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextTB As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents FaktNRTB As System.Windows.Forms.TextBox
    Friend WithEvents AvslutaK As System.Windows.Forms.Button
End Class
