<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LevSokF
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LevSokF))
        Me.Ver = New System.Windows.Forms.GroupBox()
        Me.Gnamn = New System.Windows.Forms.Label()
        Me.KlientIdl = New System.Windows.Forms.Label()
        Me.odbcsource = New System.Windows.Forms.Label()
        Me.databas = New System.Windows.Forms.Label()
        Me.datum = New System.Windows.Forms.Label()
        Me.Versionl = New System.Windows.Forms.Label()
        Me.Huvud = New System.Windows.Forms.Button()
        Me.AvslutaK = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Sokbegrepp = New System.Windows.Forms.TextBox()
        Me.LevNamnRB = New System.Windows.Forms.RadioButton()
        Me.LevnrRB = New System.Windows.Forms.RadioButton()
        Me.LeverantörGruppRB = New System.Windows.Forms.RadioButton()
        Me.LevTypRB = New System.Windows.Forms.RadioButton()
        Me.Spara = New System.Windows.Forms.Button()
        Me.Ver.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Ver
        '
        Me.Ver.Controls.Add(Me.Gnamn)
        Me.Ver.Controls.Add(Me.KlientIdl)
        Me.Ver.Controls.Add(Me.odbcsource)
        Me.Ver.Controls.Add(Me.databas)
        Me.Ver.Controls.Add(Me.datum)
        Me.Ver.Controls.Add(Me.Versionl)
        Me.Ver.ForeColor = System.Drawing.Color.Gray
        Me.Ver.Location = New System.Drawing.Point(32, 545)
        Me.Ver.Name = "Ver"
        Me.Ver.Size = New System.Drawing.Size(197, 73)
        Me.Ver.TabIndex = 279
        Me.Ver.TabStop = False
        Me.Ver.Text = "Version"
        '
        'Gnamn
        '
        Me.Gnamn.Location = New System.Drawing.Point(9, 57)
        Me.Gnamn.Name = "Gnamn"
        Me.Gnamn.Size = New System.Drawing.Size(182, 13)
        Me.Gnamn.TabIndex = 17
        Me.Gnamn.Text = "Företagsnamn"
        Me.Gnamn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'KlientIdl
        '
        Me.KlientIdl.Location = New System.Drawing.Point(6, 13)
        Me.KlientIdl.Name = "KlientIdl"
        Me.KlientIdl.Size = New System.Drawing.Size(185, 13)
        Me.KlientIdl.TabIndex = 4
        Me.KlientIdl.Text = "Klientid"
        Me.KlientIdl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'odbcsource
        '
        Me.odbcsource.Location = New System.Drawing.Point(6, 42)
        Me.odbcsource.Name = "odbcsource"
        Me.odbcsource.Size = New System.Drawing.Size(185, 13)
        Me.odbcsource.TabIndex = 3
        Me.odbcsource.Text = "Odbcsource"
        Me.odbcsource.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'databas
        '
        Me.databas.Location = New System.Drawing.Point(6, 26)
        Me.databas.Name = "databas"
        Me.databas.Size = New System.Drawing.Size(185, 13)
        Me.databas.TabIndex = 2
        Me.databas.Text = "Databas"
        Me.databas.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'datum
        '
        Me.datum.AutoSize = True
        Me.datum.Location = New System.Drawing.Point(120, 0)
        Me.datum.Name = "datum"
        Me.datum.Size = New System.Drawing.Size(38, 13)
        Me.datum.TabIndex = 1
        Me.datum.Text = "Datum"
        '
        'Versionl
        '
        Me.Versionl.AutoSize = True
        Me.Versionl.Location = New System.Drawing.Point(22, 16)
        Me.Versionl.Name = "Versionl"
        Me.Versionl.Size = New System.Drawing.Size(0, 13)
        Me.Versionl.TabIndex = 0
        '
        'Huvud
        '
        Me.Huvud.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Huvud.ForeColor = System.Drawing.Color.Maroon
        Me.Huvud.Location = New System.Drawing.Point(163, 11)
        Me.Huvud.Name = "Huvud"
        Me.Huvud.Size = New System.Drawing.Size(579, 34)
        Me.Huvud.TabIndex = 280
        Me.Huvud.Text = "LeverantörsLista"
        Me.Huvud.UseVisualStyleBackColor = True
        '
        'AvslutaK
        '
        Me.AvslutaK.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AvslutaK.ForeColor = System.Drawing.Color.Maroon
        Me.AvslutaK.Location = New System.Drawing.Point(821, 593)
        Me.AvslutaK.Name = "AvslutaK"
        Me.AvslutaK.Size = New System.Drawing.Size(95, 25)
        Me.AvslutaK.TabIndex = 281
        Me.AvslutaK.Text = "Avsluta"
        Me.AvslutaK.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(56, 51)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersWidth = 51
        Me.DataGridView1.Size = New System.Drawing.Size(836, 342)
        Me.DataGridView1.TabIndex = 282
        '
        'Sokbegrepp
        '
        Me.Sokbegrepp.Location = New System.Drawing.Point(382, 419)
        Me.Sokbegrepp.Name = "Sokbegrepp"
        Me.Sokbegrepp.Size = New System.Drawing.Size(194, 20)
        Me.Sokbegrepp.TabIndex = 326
        '
        'LevNamnRB
        '
        Me.LevNamnRB.AutoSize = True
        Me.LevNamnRB.Checked = True
        Me.LevNamnRB.Location = New System.Drawing.Point(382, 471)
        Me.LevNamnRB.Name = "LevNamnRB"
        Me.LevNamnRB.Size = New System.Drawing.Size(102, 17)
        Me.LevNamnRB.TabIndex = 325
        Me.LevNamnRB.TabStop = True
        Me.LevNamnRB.Text = "Leverantörnamn"
        Me.LevNamnRB.UseVisualStyleBackColor = True
        '
        'LevnrRB
        '
        Me.LevnrRB.AutoSize = True
        Me.LevnrRB.Location = New System.Drawing.Point(382, 448)
        Me.LevnrRB.Name = "LevnrRB"
        Me.LevnrRB.Size = New System.Drawing.Size(113, 17)
        Me.LevnrRB.TabIndex = 324
        Me.LevnrRB.Text = "Leverantörnummer"
        Me.LevnrRB.UseVisualStyleBackColor = True
        '
        'LeverantörGruppRB
        '
        Me.LeverantörGruppRB.AutoSize = True
        Me.LeverantörGruppRB.BackColor = System.Drawing.Color.BurlyWood
        Me.LeverantörGruppRB.Location = New System.Drawing.Point(382, 494)
        Me.LeverantörGruppRB.Name = "LeverantörGruppRB"
        Me.LeverantörGruppRB.Size = New System.Drawing.Size(103, 17)
        Me.LeverantörGruppRB.TabIndex = 327
        Me.LeverantörGruppRB.Text = "Leverantörgrupp"
        Me.LeverantörGruppRB.UseVisualStyleBackColor = False
        '
        'LevTypRB
        '
        Me.LevTypRB.AutoSize = True
        Me.LevTypRB.Location = New System.Drawing.Point(382, 517)
        Me.LevTypRB.Name = "LevTypRB"
        Me.LevTypRB.Size = New System.Drawing.Size(94, 17)
        Me.LevTypRB.TabIndex = 328
        Me.LevTypRB.Text = "LeverantörTyp"
        Me.LevTypRB.UseVisualStyleBackColor = True
        '
        'Spara
        '
        Me.Spara.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Spara.ForeColor = System.Drawing.Color.Maroon
        Me.Spara.Location = New System.Drawing.Point(797, 412)
        Me.Spara.Name = "Spara"
        Me.Spara.Size = New System.Drawing.Size(95, 25)
        Me.Spara.TabIndex = 329
        Me.Spara.Text = "Spara"
        Me.Spara.UseVisualStyleBackColor = True
        '
        'LevSokF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(957, 629)
        Me.Controls.Add(Me.Spara)
        Me.Controls.Add(Me.LevTypRB)
        Me.Controls.Add(Me.LeverantörGruppRB)
        Me.Controls.Add(Me.Sokbegrepp)
        Me.Controls.Add(Me.LevNamnRB)
        Me.Controls.Add(Me.LevnrRB)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.AvslutaK)
        Me.Controls.Add(Me.Huvud)
        Me.Controls.Add(Me.Ver)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Name = "LevSokF"
        Me.Text = "LeverantörSok"
        Me.Ver.ResumeLayout(False)
        Me.Ver.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Ver As GroupBox
    Friend WithEvents Gnamn As Label
    Friend WithEvents KlientIdl As Label
    Friend WithEvents odbcsource As Label
    Friend WithEvents databas As Label
    Friend WithEvents datum As Label
    Friend WithEvents Versionl As Label
    Friend WithEvents Huvud As Button
    Friend WithEvents AvslutaK As Button
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents Sokbegrepp As TextBox
    Friend WithEvents LevNamnRB As RadioButton
    Friend WithEvents LevnrRB As RadioButton
    Friend WithEvents LeverantörGruppRB As RadioButton
    Friend WithEvents LevTypRB As RadioButton
    Friend WithEvents Spara As Button
End Class
