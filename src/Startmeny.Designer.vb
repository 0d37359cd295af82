<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Startmeny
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
        Me.KontoplanB = New System.Windows.Forms.Button()
        Me.RedrapportB = New System.Windows.Forms.Button()
        Me.LevSokB = New System.Windows.Forms.Button()
        Me.LevresbokforingB = New System.Windows.Forms.Button()
        Me.SkapaRakenskapArB = New System.Windows.Forms.Button()
        Me.DagbokB = New System.Windows.Forms.Button()
        Me.LevregB = New System.Windows.Forms.Button()
        Me.LevresB = New System.Windows.Forms.Button()
        Me.AvslutaK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'KontoplanB
        '
        Me.KontoplanB.Location = New System.Drawing.Point(20, 20)
        Me.KontoplanB.Name = "KontoplanB"
        Me.KontoplanB.Size = New System.Drawing.Size(200, 25)
        Me.KontoplanB.TabIndex = 0
        Me.KontoplanB.Text = "Kontoplan"
        Me.KontoplanB.UseVisualStyleBackColor = True
        '
        'RedrapportB
        '
        Me.RedrapportB.Location = New System.Drawing.Point(20, 52)
        Me.RedrapportB.Name = "RedrapportB"
        Me.RedrapportB.Size = New System.Drawing.Size(200, 25)
        Me.RedrapportB.TabIndex = 1
        Me.RedrapportB.Text = "Redovisningsrapporter"
        Me.RedrapportB.UseVisualStyleBackColor = True
        '
        'LevSokB
        '
        Me.LevSokB.Location = New System.Drawing.Point(20, 84)
        Me.LevSokB.Name = "LevSokB"
        Me.LevSokB.Size = New System.Drawing.Size(200, 25)
        Me.LevSokB.TabIndex = 2
        Me.LevSokB.Text = "Leverantörsök"
        Me.LevSokB.UseVisualStyleBackColor = True
        '
        'LevresbokforingB
        '
        Me.LevresbokforingB.Location = New System.Drawing.Point(20, 116)
        Me.LevresbokforingB.Name = "LevresbokforingB"
        Me.LevresbokforingB.Size = New System.Drawing.Size(200, 25)
        Me.LevresbokforingB.TabIndex = 3
        Me.LevresbokforingB.Text = "Levresbokföringsorder"
        Me.LevresbokforingB.UseVisualStyleBackColor = True
        '
        'SkapaRakenskapArB
        '
        Me.SkapaRakenskapArB.Location = New System.Drawing.Point(20, 148)
        Me.SkapaRakenskapArB.Name = "SkapaRakenskapArB"
        Me.SkapaRakenskapArB.Size = New System.Drawing.Size(200, 25)
        Me.SkapaRakenskapArB.TabIndex = 4
        Me.SkapaRakenskapArB.Text = "Skapa räkenskapsår"
        Me.SkapaRakenskapArB.UseVisualStyleBackColor = True
        '
        'DagbokB
        '
        Me.DagbokB.Location = New System.Drawing.Point(20, 180)
        Me.DagbokB.Name = "DagbokB"
        Me.DagbokB.Size = New System.Drawing.Size(200, 25)
        Me.DagbokB.TabIndex = 5
        Me.DagbokB.Text = "Dagbok"
        Me.DagbokB.UseVisualStyleBackColor = True
        '
        'LevregB
        '
        Me.LevregB.Location = New System.Drawing.Point(20, 212)
        Me.LevregB.Name = "LevregB"
        Me.LevregB.Size = New System.Drawing.Size(200, 25)
        Me.LevregB.TabIndex = 6
        Me.LevregB.Text = "Leverantörsregister"
        Me.LevregB.UseVisualStyleBackColor = True
        '
        'LevresB
        '
        Me.LevresB.Location = New System.Drawing.Point(20, 244)
        Me.LevresB.Name = "LevresB"
        Me.LevresB.Size = New System.Drawing.Size(200, 25)
        Me.LevresB.TabIndex = 7
        Me.LevresB.Text = "Leverantörsreskontra"
        Me.LevresB.UseVisualStyleBackColor = True
        '
        'AvslutaK
        '
        Me.AvslutaK.Location = New System.Drawing.Point(20, 276)
        Me.AvslutaK.Name = "AvslutaK"
        Me.AvslutaK.Size = New System.Drawing.Size(200, 25)
        Me.AvslutaK.TabIndex = 8
        Me.AvslutaK.Text = "Avsluta"
        Me.AvslutaK.UseVisualStyleBackColor = True
        '
        'Startmeny
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(240, 318)
        Me.Controls.Add(Me.AvslutaK)
        Me.Controls.Add(Me.LevresB)
        Me.Controls.Add(Me.LevregB)
        Me.Controls.Add(Me.DagbokB)
        Me.Controls.Add(Me.SkapaRakenskapArB)
        Me.Controls.Add(Me.LevresbokforingB)
        Me.Controls.Add(Me.LevSokB)
        Me.Controls.Add(Me.RedrapportB)
        Me.Controls.Add(Me.KontoplanB)
        Me.Name = "Startmeny"
        Me.Text = "ZENMEVAN"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents KontoplanB As System.Windows.Forms.Button
    Friend WithEvents RedrapportB As System.Windows.Forms.Button
    Friend WithEvents LevSokB As System.Windows.Forms.Button
    Friend WithEvents LevresbokforingB As System.Windows.Forms.Button
    Friend WithEvents SkapaRakenskapArB As System.Windows.Forms.Button
    Friend WithEvents DagbokB As System.Windows.Forms.Button
    Friend WithEvents LevregB As System.Windows.Forms.Button
    Friend WithEvents LevresB As System.Windows.Forms.Button
    Friend WithEvents AvslutaK As System.Windows.Forms.Button
End Class
