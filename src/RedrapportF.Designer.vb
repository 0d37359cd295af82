Partial Class RedrapportF
    Inherits System.Windows.Forms.Form

    'Obs! Följande procedur krävs av Windows Form-designern
    'Den kan ändras med hjälp av Windows Form-designern.  
    'Redigera den inte med kodredigeraren.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RedrapportF))
        Me.AvslutaK = New System.Windows.Forms.Button()
        Me.Ver = New System.Windows.Forms.GroupBox()
        Me.Gnamn = New System.Windows.Forms.Label()
        Me.KlientIdl = New System.Windows.Forms.Label()
        Me.odbcsource = New System.Windows.Forms.Label()
        Me.databas = New System.Windows.Forms.Label()
        Me.datum = New System.Windows.Forms.Label()
        Me.Versionl = New System.Windows.Forms.Label()
        Me.Huvud = New System.Windows.Forms.Button()
        Me.DBfromTB = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DBTomTB = New System.Windows.Forms.TextBox()
        Me.UtskriftdagbokB = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.HBtomTB = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.UtskrifthuvudbokB = New System.Windows.Forms.Button()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.FGCB = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.HBTfromTB = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.HBTtomTB = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.HBTKontoFromTB = New System.Windows.Forms.TextBox()
        Me.HBTkontotomTB = New System.Windows.Forms.TextBox()
        Me.UtskriftBRB = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.BRtomTB = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.UtskriftRRTB = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.RRtomTB = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.MRTomTB = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.MRFromTB = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.UtskriftMRB = New System.Windows.Forms.Button()
        Me.MedSaldoCB = New System.Windows.Forms.CheckBox()
        Me.ResultatJamB = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Kol1TB = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Kol1PeriodRB = New System.Windows.Forms.RadioButton()
        Me.Kol1SaldoRB = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Kol2IngetRB = New System.Windows.Forms.RadioButton()
        Me.Kol2BudgetRB = New System.Windows.Forms.RadioButton()
        Me.Kol2PeriodRB = New System.Windows.Forms.RadioButton()
        Me.Kol2SaldoRB = New System.Windows.Forms.RadioButton()
        Me.Kol2TB = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Kol3IngetRB = New System.Windows.Forms.RadioButton()
        Me.Kol3DifRB = New System.Windows.Forms.RadioButton()
        Me.Kol3PeriodRB = New System.Windows.Forms.RadioButton()
        Me.Kol3SaldoRB = New System.Windows.Forms.RadioButton()
        Me.Kol3TB = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.PrintDocument2 = New System.Drawing.Printing.PrintDocument()
        Me.PrintDocument3 = New System.Drawing.Printing.PrintDocument()
        Me.PrintDocument4 = New System.Drawing.Printing.PrintDocument()
        Me.PDFCB = New System.Windows.Forms.CheckBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.PrintDocument5 = New System.Drawing.Printing.PrintDocument()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.VerifOrdRB = New System.Windows.Forms.RadioButton()
        Me.DatumOrdRB = New System.Windows.Forms.RadioButton()
        Me.PrintDocument6 = New System.Drawing.Printing.PrintDocument()
        Me.UtskrHBT = New System.Windows.Forms.Button()
        Me.UtskMalm = New System.Windows.Forms.Button()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.rakidCB = New System.Windows.Forms.ComboBox()
        Me.rakL = New System.Windows.Forms.Label()
        Me.Ver.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'AvslutaK
        '
        Me.AvslutaK.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AvslutaK.ForeColor = System.Drawing.Color.Maroon
        Me.AvslutaK.Location = New System.Drawing.Point(764, 578)
        Me.AvslutaK.Name = "AvslutaK"
        Me.AvslutaK.Size = New System.Drawing.Size(98, 25)
        Me.AvslutaK.TabIndex = 23
        Me.AvslutaK.Text = "Avsluta"
        Me.AvslutaK.UseVisualStyleBackColor = True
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
        Me.Ver.Location = New System.Drawing.Point(18, 521)
        Me.Ver.Name = "Ver"
        Me.Ver.Size = New System.Drawing.Size(197, 73)
        Me.Ver.TabIndex = 22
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
        Me.Huvud.Location = New System.Drawing.Point(173, 3)
        Me.Huvud.Name = "Huvud"
        Me.Huvud.Size = New System.Drawing.Size(478, 36)
        Me.Huvud.TabIndex = 24
        Me.Huvud.Text = "Redovisningsrapporter"
        Me.Huvud.UseVisualStyleBackColor = True
        '
        'DBfromTB
        '
        Me.DBfromTB.Location = New System.Drawing.Point(190, 105)
        Me.DBfromTB.Name = "DBfromTB"
        Me.DBfromTB.Size = New System.Drawing.Size(58, 20)
        Me.DBfromTB.TabIndex = 303
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(9, 105)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(74, 17)
        Me.Label19.TabIndex = 302
        Me.Label19.Text = "Dagboken"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(115, 108)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 14)
        Me.Label1.TabIndex = 304
        Me.Label1.Text = "Verifnummer"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(197, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 14)
        Me.Label2.TabIndex = 305
        Me.Label2.Text = "Fr.o.m."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(280, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 14)
        Me.Label3.TabIndex = 307
        Me.Label3.Text = "T.o.m."
        '
        'DBTomTB
        '
        Me.DBTomTB.Location = New System.Drawing.Point(273, 105)
        Me.DBTomTB.Name = "DBTomTB"
        Me.DBTomTB.Size = New System.Drawing.Size(58, 20)
        Me.DBTomTB.TabIndex = 306
        '
        'UtskriftdagbokB
        '
        Me.UtskriftdagbokB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UtskriftdagbokB.ForeColor = System.Drawing.Color.Maroon
        Me.UtskriftdagbokB.Location = New System.Drawing.Point(356, 101)
        Me.UtskriftdagbokB.Name = "UtskriftdagbokB"
        Me.UtskriftdagbokB.Size = New System.Drawing.Size(83, 25)
        Me.UtskriftdagbokB.TabIndex = 308
        Me.UtskriftdagbokB.Text = "Utskrift"
        Me.UtskriftdagbokB.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(115, 138)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 14)
        Me.Label4.TabIndex = 311
        Me.Label4.Text = "Datum T.o.m"
        '
        'HBtomTB
        '
        Me.HBtomTB.Location = New System.Drawing.Point(190, 135)
        Me.HBtomTB.Name = "HBtomTB"
        Me.HBtomTB.Size = New System.Drawing.Size(80, 20)
        Me.HBtomTB.TabIndex = 310
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(9, 135)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(72, 17)
        Me.Label5.TabIndex = 309
        Me.Label5.Text = "Huvudbok"
        '
        'UtskrifthuvudbokB
        '
        Me.UtskrifthuvudbokB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UtskrifthuvudbokB.ForeColor = System.Drawing.Color.Maroon
        Me.UtskrifthuvudbokB.Location = New System.Drawing.Point(356, 138)
        Me.UtskrifthuvudbokB.Name = "UtskrifthuvudbokB"
        Me.UtskrifthuvudbokB.Size = New System.Drawing.Size(83, 25)
        Me.UtskrifthuvudbokB.TabIndex = 312
        Me.UtskrifthuvudbokB.Text = "Utskrift"
        Me.UtskrifthuvudbokB.UseVisualStyleBackColor = True
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Document = Me.PrintDocument1
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'PrintDialog1
        '
        Me.PrintDialog1.AllowSomePages = True
        Me.PrintDialog1.UseEXDialog = True
        '
        'FGCB
        '
        Me.FGCB.AutoSize = True
        Me.FGCB.Checked = True
        Me.FGCB.CheckState = System.Windows.Forms.CheckState.Checked
        Me.FGCB.Location = New System.Drawing.Point(21, 16)
        Me.FGCB.Name = "FGCB"
        Me.FGCB.Size = New System.Drawing.Size(122, 17)
        Me.FGCB.TabIndex = 313
        Me.FGCB.Text = "Förhandsgranskning"
        Me.FGCB.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(141, 182)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 14)
        Me.Label6.TabIndex = 316
        Me.Label6.Text = "Datum "
        '
        'HBTfromTB
        '
        Me.HBTfromTB.Location = New System.Drawing.Point(190, 179)
        Me.HBTfromTB.Name = "HBTfromTB"
        Me.HBTfromTB.Size = New System.Drawing.Size(73, 20)
        Me.HBTfromTB.TabIndex = 315
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(9, 167)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(96, 34)
        Me.Label7.TabIndex = 314
        Me.Label7.Text = "Huvudbok" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Transaktioner"
        '
        'HBTtomTB
        '
        Me.HBTtomTB.Location = New System.Drawing.Point(269, 180)
        Me.HBTtomTB.Name = "HBTtomTB"
        Me.HBTtomTB.Size = New System.Drawing.Size(73, 20)
        Me.HBTtomTB.TabIndex = 318
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(363, 182)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(35, 14)
        Me.Label8.TabIndex = 320
        Me.Label8.Text = "Konto"
        '
        'HBTKontoFromTB
        '
        Me.HBTKontoFromTB.Location = New System.Drawing.Point(404, 179)
        Me.HBTKontoFromTB.Name = "HBTKontoFromTB"
        Me.HBTKontoFromTB.Size = New System.Drawing.Size(55, 20)
        Me.HBTKontoFromTB.TabIndex = 319
        '
        'HBTkontotomTB
        '
        Me.HBTkontotomTB.Location = New System.Drawing.Point(465, 179)
        Me.HBTkontotomTB.Name = "HBTkontotomTB"
        Me.HBTkontotomTB.Size = New System.Drawing.Size(55, 20)
        Me.HBTkontotomTB.TabIndex = 321
        '
        'UtskriftBRB
        '
        Me.UtskriftBRB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UtskriftBRB.ForeColor = System.Drawing.Color.Maroon
        Me.UtskriftBRB.Location = New System.Drawing.Point(356, 228)
        Me.UtskriftBRB.Name = "UtskriftBRB"
        Me.UtskriftBRB.Size = New System.Drawing.Size(83, 25)
        Me.UtskriftBRB.TabIndex = 325
        Me.UtskriftBRB.Text = "Utskrift"
        Me.UtskriftBRB.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(115, 228)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(65, 14)
        Me.Label9.TabIndex = 324
        Me.Label9.Text = "Datum T.o.m"
        '
        'BRtomTB
        '
        Me.BRtomTB.Location = New System.Drawing.Point(190, 225)
        Me.BRtomTB.Name = "BRtomTB"
        Me.BRtomTB.Size = New System.Drawing.Size(80, 20)
        Me.BRtomTB.TabIndex = 323
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(6, 225)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(100, 17)
        Me.Label10.TabIndex = 322
        Me.Label10.Text = "Balansräkning"
        '
        'UtskriftRRTB
        '
        Me.UtskriftRRTB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UtskriftRRTB.ForeColor = System.Drawing.Color.Maroon
        Me.UtskriftRRTB.Location = New System.Drawing.Point(356, 276)
        Me.UtskriftRRTB.Name = "UtskriftRRTB"
        Me.UtskriftRRTB.Size = New System.Drawing.Size(83, 25)
        Me.UtskriftRRTB.TabIndex = 329
        Me.UtskriftRRTB.Text = "Utskrift"
        Me.UtskriftRRTB.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(115, 276)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(65, 14)
        Me.Label11.TabIndex = 328
        Me.Label11.Text = "Datum T.o.m"
        '
        'RRtomTB
        '
        Me.RRtomTB.Location = New System.Drawing.Point(190, 273)
        Me.RRtomTB.Name = "RRtomTB"
        Me.RRtomTB.Size = New System.Drawing.Size(80, 20)
        Me.RRtomTB.TabIndex = 327
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(6, 273)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(109, 17)
        Me.Label12.TabIndex = 326
        Me.Label12.Text = "Resultaträkning"
        '
        'MRTomTB
        '
        Me.MRTomTB.Location = New System.Drawing.Point(271, 492)
        Me.MRTomTB.Name = "MRTomTB"
        Me.MRTomTB.Size = New System.Drawing.Size(73, 20)
        Me.MRTomTB.TabIndex = 333
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(143, 494)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(40, 14)
        Me.Label13.TabIndex = 332
        Me.Label13.Text = "Datum "
        '
        'MRFromTB
        '
        Me.MRFromTB.Location = New System.Drawing.Point(192, 491)
        Me.MRFromTB.Name = "MRFromTB"
        Me.MRFromTB.Size = New System.Drawing.Size(73, 20)
        Me.MRFromTB.TabIndex = 331
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(11, 491)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(98, 17)
        Me.Label14.TabIndex = 330
        Me.Label14.Text = "Moms rapport"
        '
        'UtskriftMRB
        '
        Me.UtskriftMRB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UtskriftMRB.ForeColor = System.Drawing.Color.Maroon
        Me.UtskriftMRB.Location = New System.Drawing.Point(358, 491)
        Me.UtskriftMRB.Name = "UtskriftMRB"
        Me.UtskriftMRB.Size = New System.Drawing.Size(83, 25)
        Me.UtskriftMRB.TabIndex = 334
        Me.UtskriftMRB.Text = "Utskrift"
        Me.UtskriftMRB.UseVisualStyleBackColor = True
        '
        'MedSaldoCB
        '
        Me.MedSaldoCB.AutoSize = True
        Me.MedSaldoCB.Checked = True
        Me.MedSaldoCB.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MedSaldoCB.Location = New System.Drawing.Point(798, 183)
        Me.MedSaldoCB.Name = "MedSaldoCB"
        Me.MedSaldoCB.Size = New System.Drawing.Size(114, 17)
        Me.MedSaldoCB.TabIndex = 335
        Me.MedSaldoCB.Text = "Saldo på utskriften"
        Me.MedSaldoCB.UseVisualStyleBackColor = True
        '
        'ResultatJamB
        '
        Me.ResultatJamB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResultatJamB.ForeColor = System.Drawing.Color.Maroon
        Me.ResultatJamB.Location = New System.Drawing.Point(650, 320)
        Me.ResultatJamB.Name = "ResultatJamB"
        Me.ResultatJamB.Size = New System.Drawing.Size(83, 25)
        Me.ResultatJamB.TabIndex = 339
        Me.ResultatJamB.Text = "Utskrift"
        Me.ResultatJamB.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(9, 320)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(135, 17)
        Me.Label16.TabIndex = 336
        Me.Label16.Text = "Resultatjämförelser"
        '
        'Kol1TB
        '
        Me.Kol1TB.Location = New System.Drawing.Point(209, 320)
        Me.Kol1TB.Name = "Kol1TB"
        Me.Kol1TB.Size = New System.Drawing.Size(71, 20)
        Me.Kol1TB.TabIndex = 340
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Kol1PeriodRB)
        Me.GroupBox1.Controls.Add(Me.Kol1SaldoRB)
        Me.GroupBox1.Location = New System.Drawing.Point(209, 341)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(105, 69)
        Me.GroupBox1.TabIndex = 342
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Kolumn 1"
        '
        'Kol1PeriodRB
        '
        Me.Kol1PeriodRB.AutoSize = True
        Me.Kol1PeriodRB.Location = New System.Drawing.Point(16, 39)
        Me.Kol1PeriodRB.Name = "Kol1PeriodRB"
        Me.Kol1PeriodRB.Size = New System.Drawing.Size(55, 17)
        Me.Kol1PeriodRB.TabIndex = 1
        Me.Kol1PeriodRB.Text = "Period"
        Me.Kol1PeriodRB.UseVisualStyleBackColor = True
        '
        'Kol1SaldoRB
        '
        Me.Kol1SaldoRB.AutoSize = True
        Me.Kol1SaldoRB.Checked = True
        Me.Kol1SaldoRB.Location = New System.Drawing.Point(16, 16)
        Me.Kol1SaldoRB.Name = "Kol1SaldoRB"
        Me.Kol1SaldoRB.Size = New System.Drawing.Size(85, 17)
        Me.Kol1SaldoRB.TabIndex = 0
        Me.Kol1SaldoRB.TabStop = True
        Me.Kol1SaldoRB.Text = "Saldo T.o.m."
        Me.Kol1SaldoRB.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Kol2IngetRB)
        Me.GroupBox2.Controls.Add(Me.Kol2BudgetRB)
        Me.GroupBox2.Controls.Add(Me.Kol2PeriodRB)
        Me.GroupBox2.Controls.Add(Me.Kol2SaldoRB)
        Me.GroupBox2.Location = New System.Drawing.Point(363, 341)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(117, 108)
        Me.GroupBox2.TabIndex = 344
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Kolumn 2"
        '
        'Kol2IngetRB
        '
        Me.Kol2IngetRB.AutoSize = True
        Me.Kol2IngetRB.Checked = True
        Me.Kol2IngetRB.Location = New System.Drawing.Point(16, 85)
        Me.Kol2IngetRB.Name = "Kol2IngetRB"
        Me.Kol2IngetRB.Size = New System.Drawing.Size(49, 17)
        Me.Kol2IngetRB.TabIndex = 3
        Me.Kol2IngetRB.TabStop = True
        Me.Kol2IngetRB.Text = "Inget"
        Me.Kol2IngetRB.UseVisualStyleBackColor = True
        '
        'Kol2BudgetRB
        '
        Me.Kol2BudgetRB.AutoSize = True
        Me.Kol2BudgetRB.Enabled = False
        Me.Kol2BudgetRB.Location = New System.Drawing.Point(16, 62)
        Me.Kol2BudgetRB.Name = "Kol2BudgetRB"
        Me.Kol2BudgetRB.Size = New System.Drawing.Size(88, 17)
        Me.Kol2BudgetRB.TabIndex = 2
        Me.Kol2BudgetRB.Text = "Budget t.o.m."
        Me.Kol2BudgetRB.UseVisualStyleBackColor = True
        '
        'Kol2PeriodRB
        '
        Me.Kol2PeriodRB.AutoSize = True
        Me.Kol2PeriodRB.Location = New System.Drawing.Point(16, 39)
        Me.Kol2PeriodRB.Name = "Kol2PeriodRB"
        Me.Kol2PeriodRB.Size = New System.Drawing.Size(55, 17)
        Me.Kol2PeriodRB.TabIndex = 1
        Me.Kol2PeriodRB.Text = "Period"
        Me.Kol2PeriodRB.UseVisualStyleBackColor = True
        '
        'Kol2SaldoRB
        '
        Me.Kol2SaldoRB.AutoSize = True
        Me.Kol2SaldoRB.Location = New System.Drawing.Point(16, 16)
        Me.Kol2SaldoRB.Name = "Kol2SaldoRB"
        Me.Kol2SaldoRB.Size = New System.Drawing.Size(85, 17)
        Me.Kol2SaldoRB.TabIndex = 0
        Me.Kol2SaldoRB.Text = "Saldo T.o.m."
        Me.Kol2SaldoRB.UseVisualStyleBackColor = True
        '
        'Kol2TB
        '
        Me.Kol2TB.Location = New System.Drawing.Point(363, 320)
        Me.Kol2TB.Name = "Kol2TB"
        Me.Kol2TB.Size = New System.Drawing.Size(71, 20)
        Me.Kol2TB.TabIndex = 343
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Kol3IngetRB)
        Me.GroupBox3.Controls.Add(Me.Kol3DifRB)
        Me.GroupBox3.Controls.Add(Me.Kol3PeriodRB)
        Me.GroupBox3.Controls.Add(Me.Kol3SaldoRB)
        Me.GroupBox3.Location = New System.Drawing.Point(499, 341)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(117, 108)
        Me.GroupBox3.TabIndex = 346
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Kolumn 3"
        '
        'Kol3IngetRB
        '
        Me.Kol3IngetRB.AutoSize = True
        Me.Kol3IngetRB.Checked = True
        Me.Kol3IngetRB.Location = New System.Drawing.Point(16, 85)
        Me.Kol3IngetRB.Name = "Kol3IngetRB"
        Me.Kol3IngetRB.Size = New System.Drawing.Size(49, 17)
        Me.Kol3IngetRB.TabIndex = 3
        Me.Kol3IngetRB.TabStop = True
        Me.Kol3IngetRB.Text = "Inget"
        Me.Kol3IngetRB.UseVisualStyleBackColor = True
        '
        'Kol3DifRB
        '
        Me.Kol3DifRB.AutoSize = True
        Me.Kol3DifRB.Location = New System.Drawing.Point(16, 62)
        Me.Kol3DifRB.Name = "Kol3DifRB"
        Me.Kol3DifRB.Size = New System.Drawing.Size(67, 17)
        Me.Kol3DifRB.TabIndex = 2
        Me.Kol3DifRB.Text = "Differens"
        Me.Kol3DifRB.UseVisualStyleBackColor = True
        '
        'Kol3PeriodRB
        '
        Me.Kol3PeriodRB.AutoSize = True
        Me.Kol3PeriodRB.Location = New System.Drawing.Point(16, 39)
        Me.Kol3PeriodRB.Name = "Kol3PeriodRB"
        Me.Kol3PeriodRB.Size = New System.Drawing.Size(55, 17)
        Me.Kol3PeriodRB.TabIndex = 1
        Me.Kol3PeriodRB.Text = "Period"
        Me.Kol3PeriodRB.UseVisualStyleBackColor = True
        '
        'Kol3SaldoRB
        '
        Me.Kol3SaldoRB.AutoSize = True
        Me.Kol3SaldoRB.Location = New System.Drawing.Point(16, 16)
        Me.Kol3SaldoRB.Name = "Kol3SaldoRB"
        Me.Kol3SaldoRB.Size = New System.Drawing.Size(85, 17)
        Me.Kol3SaldoRB.TabIndex = 0
        Me.Kol3SaldoRB.Text = "Saldo T.o.m."
        Me.Kol3SaldoRB.UseVisualStyleBackColor = True
        '
        'Kol3TB
        '
        Me.Kol3TB.Location = New System.Drawing.Point(499, 320)
        Me.Kol3TB.Name = "Kol3TB"
        Me.Kol3TB.Size = New System.Drawing.Size(71, 20)
        Me.Kol3TB.TabIndex = 345
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(206, 452)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(508, 14)
        Me.Label15.TabIndex = 347
        Me.Label15.Text = "Vid period definiering kan hela datum skrivas in men utskriften tar endast hänsyn" &
    " till årtalet och månaden"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(813, 176)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(0, 14)
        Me.Label17.TabIndex = 348
        '
        'PDFCB
        '
        Me.PDFCB.AutoSize = True
        Me.PDFCB.Location = New System.Drawing.Point(669, 12)
        Me.PDFCB.Name = "PDFCB"
        Me.PDFCB.Size = New System.Drawing.Size(107, 17)
        Me.PDFCB.TabIndex = 349
        Me.PDFCB.Text = "Utskrifter till PDF "
        Me.PDFCB.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label18.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(672, 71)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(240, 72)
        Me.Label18.TabIndex = 350
        Me.Label18.Text = "OBS:Vid utskrift till PDF fil väljer man" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "filnamn och mapp för lagring." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Detta förutsätt" &
    "er en PDF skrivare installerat och " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "konfigurerat som lokal pdf skrivare."
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.VerifOrdRB)
        Me.GroupBox4.Controls.Add(Me.DatumOrdRB)
        Me.GroupBox4.Location = New System.Drawing.Point(659, 155)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(105, 69)
        Me.GroupBox4.TabIndex = 351
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Ordning"
        '
        'VerifOrdRB
        '
        Me.VerifOrdRB.AutoSize = True
        Me.VerifOrdRB.Checked = True
        Me.VerifOrdRB.Location = New System.Drawing.Point(16, 39)
        Me.VerifOrdRB.Name = "VerifOrdRB"
        Me.VerifOrdRB.Size = New System.Drawing.Size(57, 17)
        Me.VerifOrdRB.TabIndex = 1
        Me.VerifOrdRB.TabStop = True
        Me.VerifOrdRB.Text = "VerifNr"
        Me.VerifOrdRB.UseVisualStyleBackColor = True
        '
        'DatumOrdRB
        '
        Me.DatumOrdRB.AutoSize = True
        Me.DatumOrdRB.Location = New System.Drawing.Point(16, 16)
        Me.DatumOrdRB.Name = "DatumOrdRB"
        Me.DatumOrdRB.Size = New System.Drawing.Size(56, 17)
        Me.DatumOrdRB.TabIndex = 0
        Me.DatumOrdRB.Text = "Datum"
        Me.DatumOrdRB.UseVisualStyleBackColor = True
        '
        'UtskrHBT
        '
        Me.UtskrHBT.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UtskrHBT.ForeColor = System.Drawing.Color.Maroon
        Me.UtskrHBT.Location = New System.Drawing.Point(533, 162)
        Me.UtskrHBT.Name = "UtskrHBT"
        Me.UtskrHBT.Size = New System.Drawing.Size(124, 25)
        Me.UtskrHBT.TabIndex = 352
        Me.UtskrHBT.Text = "Utskrift"
        Me.UtskrHBT.UseVisualStyleBackColor = True
        '
        'UtskMalm
        '
        Me.UtskMalm.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UtskMalm.ForeColor = System.Drawing.Color.Maroon
        Me.UtskMalm.Location = New System.Drawing.Point(533, 193)
        Me.UtskMalm.Name = "UtskMalm"
        Me.UtskMalm.Size = New System.Drawing.Size(124, 25)
        Me.UtskMalm.TabIndex = 353
        Me.UtskMalm.Text = "Utskrift Dravimex"
        Me.UtskMalm.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(22, 51)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(78, 14)
        Me.Label20.TabIndex = 355
        Me.Label20.Text = "RäkenskapsÅr"
        '
        'rakidCB
        '
        Me.rakidCB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rakidCB.FormattingEnabled = True
        Me.rakidCB.Location = New System.Drawing.Point(128, 45)
        Me.rakidCB.Name = "rakidCB"
        Me.rakidCB.Size = New System.Drawing.Size(152, 24)
        Me.rakidCB.TabIndex = 354
        Me.rakidCB.Text = "2013"
        '
        'rakL
        '
        Me.rakL.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.rakL.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rakL.Location = New System.Drawing.Point(69, 597)
        Me.rakL.Name = "rakL"
        Me.rakL.Size = New System.Drawing.Size(87, 15)
        Me.rakL.TabIndex = 356
        Me.rakL.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RedrapportF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(922, 613)
        Me.Controls.Add(Me.rakL)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.rakidCB)
        Me.Controls.Add(Me.UtskMalm)
        Me.Controls.Add(Me.UtskrHBT)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.PDFCB)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Kol3TB)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Kol2TB)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Kol1TB)
        Me.Controls.Add(Me.ResultatJamB)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.MedSaldoCB)
        Me.Controls.Add(Me.UtskriftMRB)
        Me.Controls.Add(Me.MRTomTB)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.MRFromTB)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.UtskriftRRTB)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.RRtomTB)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.UtskriftBRB)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.BRtomTB)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.HBTkontotomTB)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.HBTKontoFromTB)
        Me.Controls.Add(Me.HBTtomTB)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.HBTfromTB)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.FGCB)
        Me.Controls.Add(Me.UtskrifthuvudbokB)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.HBtomTB)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.UtskriftdagbokB)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.DBTomTB)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DBfromTB)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Huvud)
        Me.Controls.Add(Me.AvslutaK)
        Me.Controls.Add(Me.Ver)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "RedrapportF"
        Me.Text = "Redovisningsrapporter"
        Me.Ver.ResumeLayout(False)
        Me.Ver.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
