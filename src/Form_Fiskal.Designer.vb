<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Fiskal
    Inherits JK_Bibliotekax_4.Form_Pusta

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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Fiskal))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel_Wiadomosc_SMS = New System.Windows.Forms.Panel()
        Me.Button_Odswiez = New System.Windows.Forms.Button()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.DTP_do = New System.Windows.Forms.DateTimePicker()
        Me.DTP_od = New System.Windows.Forms.DateTimePicker()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label_ParOpis = New System.Windows.Forms.Label()
        Me.Label_Paragon = New System.Windows.Forms.Label()
        Me.DGV_DOK_Paragon = New System.Windows.Forms.DataGridView()
        Me.DGV_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_PARAGON = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_STATUS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_DATA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_MAGAZYN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_BRUTTO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Button_Drukuj_Teraz = New System.Windows.Forms.Button()
        Me.CheckBox_SprawdzajAutomatycznie = New System.Windows.Forms.CheckBox()
        Me.Label_kolejne = New System.Windows.Forms.Label()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.TSP1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.Timer_Wykonaj = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_Czas_Do = New System.Windows.Forms.Timer(Me.components)
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel_Wiadomosc_SMS.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.DGV_DOK_Paragon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_Form_Opcje
        '
        Me._Form_Opcje.ClientSize = New System.Drawing.Size(0, 0)
        Me._Form_Opcje.Location = New System.Drawing.Point(-32000, -32000)
        Me._Form_Opcje.WindowState = System.Windows.Forms.FormWindowState.Minimized
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel4, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(12, 27)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(541, 400)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Panel_Wiadomosc_SMS)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(1, 319)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(539, 80)
        Me.Panel4.TabIndex = 8
        '
        'Panel_Wiadomosc_SMS
        '
        Me.Panel_Wiadomosc_SMS.Controls.Add(Me.Button_Odswiez)
        Me.Panel_Wiadomosc_SMS.Controls.Add(Me.RadioButton2)
        Me.Panel_Wiadomosc_SMS.Controls.Add(Me.RadioButton4)
        Me.Panel_Wiadomosc_SMS.Controls.Add(Me.RadioButton1)
        Me.Panel_Wiadomosc_SMS.Controls.Add(Me.Label1)
        Me.Panel_Wiadomosc_SMS.Controls.Add(Me.RadioButton3)
        Me.Panel_Wiadomosc_SMS.Controls.Add(Me.DTP_do)
        Me.Panel_Wiadomosc_SMS.Controls.Add(Me.DTP_od)
        Me.Panel_Wiadomosc_SMS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Wiadomosc_SMS.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Wiadomosc_SMS.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel_Wiadomosc_SMS.MaximumSize = New System.Drawing.Size(0, 200)
        Me.Panel_Wiadomosc_SMS.MinimumSize = New System.Drawing.Size(0, 25)
        Me.Panel_Wiadomosc_SMS.Name = "Panel_Wiadomosc_SMS"
        Me.Panel_Wiadomosc_SMS.Size = New System.Drawing.Size(539, 80)
        Me.Panel_Wiadomosc_SMS.TabIndex = 2
        '
        'Button_Odswiez
        '
        Me.Button_Odswiez.BackgroundImage = CType(resources.GetObject("Button_Odswiez.BackgroundImage"), System.Drawing.Image)
        Me.Button_Odswiez.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Odswiez.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button_Odswiez.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Odswiez.Image = CType(resources.GetObject("Button_Odswiez.Image"), System.Drawing.Image)
        Me.Button_Odswiez.Location = New System.Drawing.Point(411, 7)
        Me.Button_Odswiez.Name = "Button_Odswiez"
        Me.Button_Odswiez.Size = New System.Drawing.Size(110, 64)
        Me.Button_Odswiez.TabIndex = 30
        Me.Button_Odswiez.Text = "Odśwież"
        Me.Button_Odswiez.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Odswiez.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Odswiez.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton2.Location = New System.Drawing.Point(15, 53)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(127, 17)
        Me.RadioButton2.TabIndex = 22
        Me.RadioButton2.Text = "Paragony za okres od"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Checked = True
        Me.RadioButton4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton4.Location = New System.Drawing.Point(166, 7)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(185, 17)
        Me.RadioButton4.TabIndex = 24
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "Pokazuj tylko NIE zafiskalizowane"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton1.Location = New System.Drawing.Point(15, 30)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(116, 17)
        Me.RadioButton1.TabIndex = 21
        Me.RadioButton1.Text = "Paragony dzisiejsze"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(244, 55)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(19, 13)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "do"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton3.Location = New System.Drawing.Point(15, 7)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(119, 17)
        Me.RadioButton3.TabIndex = 23
        Me.RadioButton3.Text = "Wszystkie paragony"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'DTP_do
        '
        Me.DTP_do.Checked = False
        Me.DTP_do.CustomFormat = "yyyy-MM-dd"
        Me.DTP_do.Enabled = False
        Me.DTP_do.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_do.Location = New System.Drawing.Point(269, 51)
        Me.DTP_do.Name = "DTP_do"
        Me.DTP_do.Size = New System.Drawing.Size(89, 20)
        Me.DTP_do.TabIndex = 18
        '
        'DTP_od
        '
        Me.DTP_od.Checked = False
        Me.DTP_od.CustomFormat = "yyyy-MM-dd"
        Me.DTP_od.Enabled = False
        Me.DTP_od.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_od.Location = New System.Drawing.Point(149, 51)
        Me.DTP_od.Name = "DTP_od"
        Me.DTP_od.Size = New System.Drawing.Size(89, 20)
        Me.DTP_od.TabIndex = 17
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label_ParOpis)
        Me.Panel2.Controls.Add(Me.Label_Paragon)
        Me.Panel2.Controls.Add(Me.DGV_DOK_Paragon)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(1, 72)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(539, 246)
        Me.Panel2.TabIndex = 2
        '
        'Label_ParOpis
        '
        Me.Label_ParOpis.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_ParOpis.Location = New System.Drawing.Point(7, 40)
        Me.Label_ParOpis.Name = "Label_ParOpis"
        Me.Label_ParOpis.Size = New System.Drawing.Size(526, 63)
        Me.Label_ParOpis.TabIndex = 16
        Me.Label_ParOpis.Text = "Trwa fiskalizacja i wydruk paragonu"
        Me.Label_ParOpis.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Paragon
        '
        Me.Label_Paragon.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_Paragon.Location = New System.Drawing.Point(7, 119)
        Me.Label_Paragon.Name = "Label_Paragon"
        Me.Label_Paragon.Size = New System.Drawing.Size(526, 63)
        Me.Label_Paragon.TabIndex = 17
        Me.Label_Paragon.Text = "PA/0000/1999"
        Me.Label_Paragon.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DGV_DOK_Paragon
        '
        Me.DGV_DOK_Paragon.AccessibleName = ""
        Me.DGV_DOK_Paragon.AllowUserToAddRows = False
        Me.DGV_DOK_Paragon.AllowUserToDeleteRows = False
        Me.DGV_DOK_Paragon.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.DGV_DOK_Paragon.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DGV_DOK_Paragon.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DGV_DOK_Paragon.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DGV_DOK_Paragon.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGV_DOK_Paragon.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.LightSkyBlue
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.Orange
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_DOK_Paragon.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DGV_DOK_Paragon.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_DOK_Paragon.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGV_ID, Me.DGV_PARAGON, Me.DGV_STATUS, Me.DGV_DATA, Me.DGV_MAGAZYN, Me.DGV_BRUTTO})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_DOK_Paragon.DefaultCellStyle = DataGridViewCellStyle2
        Me.DGV_DOK_Paragon.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DGV_DOK_Paragon.EnableHeadersVisualStyles = False
        Me.DGV_DOK_Paragon.GridColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DGV_DOK_Paragon.Location = New System.Drawing.Point(6, 6)
        Me.DGV_DOK_Paragon.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.DGV_DOK_Paragon.MultiSelect = False
        Me.DGV_DOK_Paragon.Name = "DGV_DOK_Paragon"
        Me.DGV_DOK_Paragon.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_DOK_Paragon.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DGV_DOK_Paragon.RowHeadersVisible = False
        Me.DGV_DOK_Paragon.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Black
        Me.DGV_DOK_Paragon.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.DGV_DOK_Paragon.RowTemplate.Height = 18
        Me.DGV_DOK_Paragon.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV_DOK_Paragon.Size = New System.Drawing.Size(527, 233)
        Me.DGV_DOK_Paragon.TabIndex = 80
        Me.DGV_DOK_Paragon.VirtualMode = True
        '
        'DGV_ID
        '
        Me.DGV_ID.DataPropertyName = "TrN_TrNID"
        Me.DGV_ID.HeaderText = "ID"
        Me.DGV_ID.Name = "DGV_ID"
        Me.DGV_ID.ReadOnly = True
        Me.DGV_ID.Visible = False
        Me.DGV_ID.Width = 25
        '
        'DGV_PARAGON
        '
        Me.DGV_PARAGON.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DGV_PARAGON.DataPropertyName = "TrN_NumerPelny"
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_PARAGON.DefaultCellStyle = DataGridViewCellStyle5
        Me.DGV_PARAGON.HeaderText = "Paragon"
        Me.DGV_PARAGON.Name = "DGV_PARAGON"
        Me.DGV_PARAGON.ReadOnly = True
        '
        'DGV_STATUS
        '
        Me.DGV_STATUS.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DGV_STATUS.DataPropertyName = "TrN_StatusString"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGV_STATUS.DefaultCellStyle = DataGridViewCellStyle6
        Me.DGV_STATUS.HeaderText = "Status"
        Me.DGV_STATUS.Name = "DGV_STATUS"
        Me.DGV_STATUS.ReadOnly = True
        Me.DGV_STATUS.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_STATUS.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DGV_STATUS.Width = 48
        '
        'DGV_DATA
        '
        Me.DGV_DATA.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DGV_DATA.DataPropertyName = "TrN_DataDok"
        DataGridViewCellStyle7.NullValue = Nothing
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_DATA.DefaultCellStyle = DataGridViewCellStyle7
        Me.DGV_DATA.HeaderText = "Data"
        Me.DGV_DATA.Name = "DGV_DATA"
        Me.DGV_DATA.ReadOnly = True
        Me.DGV_DATA.Width = 58
        '
        'DGV_MAGAZYN
        '
        Me.DGV_MAGAZYN.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DGV_MAGAZYN.DataPropertyName = "Mag_Symbol"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGV_MAGAZYN.DefaultCellStyle = DataGridViewCellStyle8
        Me.DGV_MAGAZYN.HeaderText = "Magazyn"
        Me.DGV_MAGAZYN.Name = "DGV_MAGAZYN"
        Me.DGV_MAGAZYN.ReadOnly = True
        Me.DGV_MAGAZYN.Width = 81
        '
        'DGV_BRUTTO
        '
        Me.DGV_BRUTTO.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DGV_BRUTTO.DataPropertyName = "TrN_RazemBrutto"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DGV_BRUTTO.DefaultCellStyle = DataGridViewCellStyle9
        Me.DGV_BRUTTO.HeaderText = "Wartość brutto"
        Me.DGV_BRUTTO.Name = "DGV_BRUTTO"
        Me.DGV_BRUTTO.ReadOnly = True
        Me.DGV_BRUTTO.Width = 115
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Button_Drukuj_Teraz)
        Me.Panel3.Controls.Add(Me.CheckBox_SprawdzajAutomatycznie)
        Me.Panel3.Controls.Add(Me.Label_kolejne)
        Me.Panel3.Controls.Add(Me.NumericUpDown1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(1, 1)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(539, 70)
        Me.Panel3.TabIndex = 12
        '
        'Button_Drukuj_Teraz
        '
        Me.Button_Drukuj_Teraz.BackgroundImage = CType(resources.GetObject("Button_Drukuj_Teraz.BackgroundImage"), System.Drawing.Image)
        Me.Button_Drukuj_Teraz.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Drukuj_Teraz.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button_Drukuj_Teraz.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Drukuj_Teraz.Image = CType(resources.GetObject("Button_Drukuj_Teraz.Image"), System.Drawing.Image)
        Me.Button_Drukuj_Teraz.Location = New System.Drawing.Point(411, 10)
        Me.Button_Drukuj_Teraz.Name = "Button_Drukuj_Teraz"
        Me.Button_Drukuj_Teraz.Size = New System.Drawing.Size(110, 51)
        Me.Button_Drukuj_Teraz.TabIndex = 29
        Me.Button_Drukuj_Teraz.Text = "Drukuj teraz"
        Me.Button_Drukuj_Teraz.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Drukuj_Teraz.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Drukuj_Teraz.UseVisualStyleBackColor = True
        '
        'CheckBox_SprawdzajAutomatycznie
        '
        Me.CheckBox_SprawdzajAutomatycznie.AutoSize = True
        Me.CheckBox_SprawdzajAutomatycznie.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox_SprawdzajAutomatycznie.Location = New System.Drawing.Point(7, 13)
        Me.CheckBox_SprawdzajAutomatycznie.Name = "CheckBox_SprawdzajAutomatycznie"
        Me.CheckBox_SprawdzajAutomatycznie.Size = New System.Drawing.Size(172, 17)
        Me.CheckBox_SprawdzajAutomatycznie.TabIndex = 28
        Me.CheckBox_SprawdzajAutomatycznie.Text = "Sprawdzaj automatycznie co [s]"
        Me.CheckBox_SprawdzajAutomatycznie.UseVisualStyleBackColor = True
        '
        'Label_kolejne
        '
        Me.Label_kolejne.AutoSize = True
        Me.Label_kolejne.Location = New System.Drawing.Point(40, 43)
        Me.Label_kolejne.Name = "Label_kolejne"
        Me.Label_kolejne.Size = New System.Drawing.Size(113, 13)
        Me.Label_kolejne.TabIndex = 27
        Me.Label_kolejne.Text = "kojejne drukowanie za"
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(188, 12)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.NumericUpDown1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(68, 20)
        Me.NumericUpDown1.TabIndex = 25
        Me.NumericUpDown1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown1.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'TSP1
        '
        Me.TSP1.Name = "TSP1"
        Me.TSP1.Size = New System.Drawing.Size(100, 23)
        Me.TSP1.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.TSP1.Visible = False
        Me.SS_Dolny.Items.Add(Me.TSP1)
        '
        'Timer_Wykonaj
        '
        '
        'Timer_Czas_Do
        '
        Me.Timer_Czas_Do.Enabled = True
        Me.Timer_Czas_Do.Interval = 1000
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "Fiskalizator Mini"
        Me.NotifyIcon1.Visible = True
        '
        'Form_Fiskal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(551, 451)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(565, 465)
        Me.MinimumSize = New System.Drawing.Size(565, 465)
        Me.Name = "Form_Fiskal"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "Fiskalizator Mini"
        Me.Controls.SetChildIndex(Me.TableLayoutPanel1, 0)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel_Wiadomosc_SMS.ResumeLayout(False)
        Me.Panel_Wiadomosc_SMS.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.DGV_DOK_Paragon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Public WithEvents DGV_DOK_Paragon As System.Windows.Forms.DataGridView
    Friend WithEvents Timer_Wykonaj As System.Windows.Forms.Timer
    Friend WithEvents DGV_ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_PARAGON As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_STATUS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_DATA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_MAGAZYN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_BRUTTO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel_Wiadomosc_SMS As System.Windows.Forms.Panel
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DTP_do As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTP_od As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label_kolejne As System.Windows.Forms.Label
    Friend WithEvents Timer_Czas_Do As System.Windows.Forms.Timer
    Friend WithEvents TSP1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents CheckBox_SprawdzajAutomatycznie As System.Windows.Forms.CheckBox
    Friend WithEvents Button_Drukuj_Teraz As System.Windows.Forms.Button
    Friend WithEvents Button_Odswiez As System.Windows.Forms.Button
    Friend WithEvents Label_Paragon As System.Windows.Forms.Label
    Friend WithEvents Label_ParOpis As System.Windows.Forms.Label
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
End Class
