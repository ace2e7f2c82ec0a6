<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits JK_Biblioteka_1.Form_Pusta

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel_Wiadomosc_SMS = New System.Windows.Forms.Panel()
        Me.Label_Data = New System.Windows.Forms.Label()
        Me.Button_Drukuj = New System.Windows.Forms.Button()
        Me.DTP_DataWysylki = New System.Windows.Forms.DateTimePicker()
        Me.CheckBox_Wyslane = New System.Windows.Forms.CheckBox()
        Me.CheckBox_NieWyslane = New System.Windows.Forms.CheckBox()
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.DGV_DOK_Item_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_DOK_Item_Blokada = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_DOK_Item_Symbol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_DOK_Item_Nazwa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_DOK_Item_Uwagi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NumericUpDown2 = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Button_DPD = New System.Windows.Forms.Button()
        Me.CheckBox_DPD = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button_UPS = New System.Windows.Forms.Button()
        Me.CheckBox_UPS = New System.Windows.Forms.CheckBox()
        Me.Label_Kontrah = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label_ZK = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CheckBox_MELRATRA = New System.Windows.Forms.CheckBox()
        Me.TextBox_EAN = New System.Windows.Forms.TextBox()
        Me.Button_Szukaj = New System.Windows.Forms.Button()
        Me.Label_kolejne = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel_Wiadomosc_SMS.SuspendLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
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
        Me.TableLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.BackgroundImage = CType(resources.GetObject("TableLayoutPanel1.BackgroundImage"), System.Drawing.Image)
        Me.TableLayoutPanel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TableLayoutPanel1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.InsetDouble
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel_Wiadomosc_SMS, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(12, 12)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 194.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(600, 473)
        Me.TableLayoutPanel1.TabIndex = 4
        '
        'Panel_Wiadomosc_SMS
        '
        Me.Panel_Wiadomosc_SMS.Controls.Add(Me.Label3)
        Me.Panel_Wiadomosc_SMS.Controls.Add(Me.Label_Data)
        Me.Panel_Wiadomosc_SMS.Controls.Add(Me.Button_Drukuj)
        Me.Panel_Wiadomosc_SMS.Controls.Add(Me.DTP_DataWysylki)
        Me.Panel_Wiadomosc_SMS.Controls.Add(Me.CheckBox_Wyslane)
        Me.Panel_Wiadomosc_SMS.Controls.Add(Me.CheckBox_NieWyslane)
        Me.Panel_Wiadomosc_SMS.Controls.Add(Me.DGV)
        Me.Panel_Wiadomosc_SMS.Controls.Add(Me.NumericUpDown2)
        Me.Panel_Wiadomosc_SMS.Controls.Add(Me.Label2)
        Me.Panel_Wiadomosc_SMS.Controls.Add(Me.NumericUpDown1)
        Me.Panel_Wiadomosc_SMS.Controls.Add(Me.GroupBox2)
        Me.Panel_Wiadomosc_SMS.Controls.Add(Me.GroupBox1)
        Me.Panel_Wiadomosc_SMS.Controls.Add(Me.Label_Kontrah)
        Me.Panel_Wiadomosc_SMS.Controls.Add(Me.Label4)
        Me.Panel_Wiadomosc_SMS.Controls.Add(Me.Label_ZK)
        Me.Panel_Wiadomosc_SMS.Controls.Add(Me.Label1)
        Me.Panel_Wiadomosc_SMS.Controls.Add(Me.CheckBox_MELRATRA)
        Me.Panel_Wiadomosc_SMS.Controls.Add(Me.TextBox_EAN)
        Me.Panel_Wiadomosc_SMS.Controls.Add(Me.Button_Szukaj)
        Me.Panel_Wiadomosc_SMS.Controls.Add(Me.Label_kolejne)
        Me.Panel_Wiadomosc_SMS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Wiadomosc_SMS.Location = New System.Drawing.Point(3, 3)
        Me.Panel_Wiadomosc_SMS.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel_Wiadomosc_SMS.MinimumSize = New System.Drawing.Size(0, 25)
        Me.Panel_Wiadomosc_SMS.Name = "Panel_Wiadomosc_SMS"
        Me.Panel_Wiadomosc_SMS.Size = New System.Drawing.Size(594, 467)
        Me.Panel_Wiadomosc_SMS.TabIndex = 2
        '
        'Label_Data
        '
        Me.Label_Data.Location = New System.Drawing.Point(358, 434)
        Me.Label_Data.Name = "Label_Data"
        Me.Label_Data.Size = New System.Drawing.Size(129, 14)
        Me.Label_Data.TabIndex = 88
        Me.Label_Data.Text = "2013 - 06 - 23 Sobota"
        '
        'Button_Drukuj
        '
        Me.Button_Drukuj.BackgroundImage = CType(resources.GetObject("Button_Drukuj.BackgroundImage"), System.Drawing.Image)
        Me.Button_Drukuj.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Drukuj.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.Button_Drukuj.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Drukuj.Image = CType(resources.GetObject("Button_Drukuj.Image"), System.Drawing.Image)
        Me.Button_Drukuj.Location = New System.Drawing.Point(533, 421)
        Me.Button_Drukuj.Name = "Button_Drukuj"
        Me.Button_Drukuj.Size = New System.Drawing.Size(42, 39)
        Me.Button_Drukuj.TabIndex = 44
        Me.Button_Drukuj.UseVisualStyleBackColor = True
        '
        'DTP_DataWysylki
        '
        Me.DTP_DataWysylki.CustomFormat = "yyyy - MM - dd dddd"
        Me.DTP_DataWysylki.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_DataWysylki.Location = New System.Drawing.Point(340, 431)
        Me.DTP_DataWysylki.Name = "DTP_DataWysylki"
        Me.DTP_DataWysylki.ShowCheckBox = True
        Me.DTP_DataWysylki.Size = New System.Drawing.Size(168, 20)
        Me.DTP_DataWysylki.TabIndex = 87
        '
        'CheckBox_Wyslane
        '
        Me.CheckBox_Wyslane.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox_Wyslane.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox_Wyslane.BackgroundImage = CType(resources.GetObject("CheckBox_Wyslane.BackgroundImage"), System.Drawing.Image)
        Me.CheckBox_Wyslane.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CheckBox_Wyslane.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.CheckBox_Wyslane.Image = Global.JK_Paczki_MELRATRA.My.Resources.Resources.CheckBox_UnChecked_16x16
        Me.CheckBox_Wyslane.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CheckBox_Wyslane.Location = New System.Drawing.Point(167, 422)
        Me.CheckBox_Wyslane.Name = "CheckBox_Wyslane"
        Me.CheckBox_Wyslane.Size = New System.Drawing.Size(360, 39)
        Me.CheckBox_Wyslane.TabIndex = 86
        Me.CheckBox_Wyslane.Text = "Paczki wysłane w dniu"
        Me.CheckBox_Wyslane.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.CheckBox_Wyslane.UseVisualStyleBackColor = True
        '
        'CheckBox_NieWyslane
        '
        Me.CheckBox_NieWyslane.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox_NieWyslane.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox_NieWyslane.BackgroundImage = CType(resources.GetObject("CheckBox_NieWyslane.BackgroundImage"), System.Drawing.Image)
        Me.CheckBox_NieWyslane.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CheckBox_NieWyslane.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.CheckBox_NieWyslane.Image = Global.JK_Paczki_MELRATRA.My.Resources.Resources.CheckBox_UnChecked_16x16
        Me.CheckBox_NieWyslane.Location = New System.Drawing.Point(17, 421)
        Me.CheckBox_NieWyslane.Name = "CheckBox_NieWyslane"
        Me.CheckBox_NieWyslane.Size = New System.Drawing.Size(144, 39)
        Me.CheckBox_NieWyslane.TabIndex = 85
        Me.CheckBox_NieWyslane.Text = "Paczki nie wysłane"
        Me.CheckBox_NieWyslane.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox_NieWyslane.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.CheckBox_NieWyslane.UseVisualStyleBackColor = True
        '
        'DGV
        '
        Me.DGV.AccessibleName = ""
        Me.DGV.AllowUserToAddRows = False
        Me.DGV.AllowUserToDeleteRows = False
        Me.DGV.AllowUserToResizeRows = False
        Me.DGV.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DGV.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DGV.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.LightSteelBlue
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGV_DOK_Item_ID, Me.DGV_DOK_Item_Blokada, Me.Column2, Me.DGV_DOK_Item_Symbol, Me.DGV_DOK_Item_Nazwa, Me.DGV_DOK_Item_Uwagi})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV.DefaultCellStyle = DataGridViewCellStyle2
        Me.DGV.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DGV.EnableHeadersVisualStyles = False
        Me.DGV.GridColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DGV.Location = New System.Drawing.Point(17, 277)
        Me.DGV.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.DGV.MultiSelect = False
        Me.DGV.Name = "DGV"
        Me.DGV.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DGV.RowHeadersVisible = False
        Me.DGV.RowHeadersWidth = 22
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Black
        Me.DGV.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.DGV.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.DGV.RowTemplate.Height = 18
        Me.DGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGV.Size = New System.Drawing.Size(558, 139)
        Me.DGV.TabIndex = 84
        '
        'DGV_DOK_Item_ID
        '
        Me.DGV_DOK_Item_ID.DataPropertyName = "Paczki_ID"
        Me.DGV_DOK_Item_ID.Frozen = True
        Me.DGV_DOK_Item_ID.HeaderText = "ID"
        Me.DGV_DOK_Item_ID.Name = "DGV_DOK_Item_ID"
        Me.DGV_DOK_Item_ID.ReadOnly = True
        Me.DGV_DOK_Item_ID.Visible = False
        '
        'DGV_DOK_Item_Blokada
        '
        Me.DGV_DOK_Item_Blokada.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle5.NullValue = Nothing
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.WhiteSmoke
        Me.DGV_DOK_Item_Blokada.DefaultCellStyle = DataGridViewCellStyle5
        Me.DGV_DOK_Item_Blokada.Frozen = True
        Me.DGV_DOK_Item_Blokada.HeaderText = " "
        Me.DGV_DOK_Item_Blokada.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Stretch
        Me.DGV_DOK_Item_Blokada.Name = "DGV_DOK_Item_Blokada"
        Me.DGV_DOK_Item_Blokada.ReadOnly = True
        Me.DGV_DOK_Item_Blokada.ToolTipText = "Blokada jak pozycja była reklamowana"
        Me.DGV_DOK_Item_Blokada.Visible = False
        '
        'Column2
        '
        Me.Column2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column2.DataPropertyName = "Paczki_Data"
        Me.Column2.Frozen = True
        Me.Column2.HeaderText = "Data wys."
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 58
        '
        'DGV_DOK_Item_Symbol
        '
        Me.DGV_DOK_Item_Symbol.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DGV_DOK_Item_Symbol.DataPropertyName = "Paczki_Kurier"
        Me.DGV_DOK_Item_Symbol.HeaderText = "Kurier"
        Me.DGV_DOK_Item_Symbol.Name = "DGV_DOK_Item_Symbol"
        Me.DGV_DOK_Item_Symbol.ReadOnly = True
        Me.DGV_DOK_Item_Symbol.Width = 64
        '
        'DGV_DOK_Item_Nazwa
        '
        Me.DGV_DOK_Item_Nazwa.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DGV_DOK_Item_Nazwa.DataPropertyName = "Paczki_List"
        Me.DGV_DOK_Item_Nazwa.HeaderText = "List przewozowy"
        Me.DGV_DOK_Item_Nazwa.Name = "DGV_DOK_Item_Nazwa"
        Me.DGV_DOK_Item_Nazwa.ReadOnly = True
        '
        'DGV_DOK_Item_Uwagi
        '
        Me.DGV_DOK_Item_Uwagi.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DGV_DOK_Item_Uwagi.DataPropertyName = "Paczki_ZK"
        Me.DGV_DOK_Item_Uwagi.HeaderText = "Nr dokumentu ZK"
        Me.DGV_DOK_Item_Uwagi.Name = "DGV_DOK_Item_Uwagi"
        Me.DGV_DOK_Item_Uwagi.ReadOnly = True
        '
        'NumericUpDown2
        '
        Me.NumericUpDown2.Location = New System.Drawing.Point(194, 65)
        Me.NumericUpDown2.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.NumericUpDown2.Name = "NumericUpDown2"
        Me.NumericUpDown2.Size = New System.Drawing.Size(36, 20)
        Me.NumericUpDown2.TabIndex = 54
        Me.NumericUpDown2.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(14, 67)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(162, 13)
        Me.Label2.TabIndex = 53
        Me.Label2.Text = "Miesiąc i rok dokumentów ZK od"
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(236, 65)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {2030, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(46, 20)
        Me.NumericUpDown1.TabIndex = 52
        Me.NumericUpDown1.Value = New Decimal(New Integer() {2013, 0, 0, 0})
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button_DPD)
        Me.GroupBox2.Controls.Add(Me.CheckBox_DPD)
        Me.GroupBox2.Location = New System.Drawing.Point(419, 115)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(156, 96)
        Me.GroupBox2.TabIndex = 51
        Me.GroupBox2.TabStop = False
        '
        'Button_DPD
        '
        Me.Button_DPD.BackgroundImage = CType(resources.GetObject("Button_DPD.BackgroundImage"), System.Drawing.Image)
        Me.Button_DPD.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_DPD.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.Button_DPD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_DPD.Image = Global.JK_Paczki_MELRATRA.My.Resources.Resources.IMPORTUJ
        Me.Button_DPD.Location = New System.Drawing.Point(6, 12)
        Me.Button_DPD.Name = "Button_DPD"
        Me.Button_DPD.Size = New System.Drawing.Size(143, 39)
        Me.Button_DPD.TabIndex = 43
        Me.Button_DPD.Text = "Wczytaj plik" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "DPD"
        Me.Button_DPD.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_DPD.UseVisualStyleBackColor = True
        '
        'CheckBox_DPD
        '
        Me.CheckBox_DPD.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox_DPD.BackgroundImage = CType(resources.GetObject("CheckBox_DPD.BackgroundImage"), System.Drawing.Image)
        Me.CheckBox_DPD.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CheckBox_DPD.Enabled = False
        Me.CheckBox_DPD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.CheckBox_DPD.Image = Global.JK_Paczki_MELRATRA.My.Resources.Resources.CheckBox_UnChecked_16x16
        Me.CheckBox_DPD.Location = New System.Drawing.Point(6, 57)
        Me.CheckBox_DPD.Name = "CheckBox_DPD"
        Me.CheckBox_DPD.Size = New System.Drawing.Size(143, 32)
        Me.CheckBox_DPD.TabIndex = 37
        Me.CheckBox_DPD.Text = "Szukaj w DPD"
        Me.CheckBox_DPD.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox_DPD.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.CheckBox_DPD.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button_UPS)
        Me.GroupBox1.Controls.Add(Me.CheckBox_UPS)
        Me.GroupBox1.Location = New System.Drawing.Point(419, 13)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(156, 96)
        Me.GroupBox1.TabIndex = 50
        Me.GroupBox1.TabStop = False
        '
        'Button_UPS
        '
        Me.Button_UPS.BackgroundImage = CType(resources.GetObject("Button_UPS.BackgroundImage"), System.Drawing.Image)
        Me.Button_UPS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_UPS.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.Button_UPS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_UPS.Image = Global.JK_Paczki_MELRATRA.My.Resources.Resources.IMPORTUJ
        Me.Button_UPS.Location = New System.Drawing.Point(6, 12)
        Me.Button_UPS.Name = "Button_UPS"
        Me.Button_UPS.Size = New System.Drawing.Size(143, 39)
        Me.Button_UPS.TabIndex = 42
        Me.Button_UPS.Text = "Wczytaj plik" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "UPS"
        Me.Button_UPS.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_UPS.UseVisualStyleBackColor = True
        '
        'CheckBox_UPS
        '
        Me.CheckBox_UPS.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox_UPS.BackgroundImage = CType(resources.GetObject("CheckBox_UPS.BackgroundImage"), System.Drawing.Image)
        Me.CheckBox_UPS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CheckBox_UPS.Enabled = False
        Me.CheckBox_UPS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.CheckBox_UPS.Image = Global.JK_Paczki_MELRATRA.My.Resources.Resources.CheckBox_UnChecked_16x16
        Me.CheckBox_UPS.Location = New System.Drawing.Point(6, 54)
        Me.CheckBox_UPS.Name = "CheckBox_UPS"
        Me.CheckBox_UPS.Size = New System.Drawing.Size(143, 32)
        Me.CheckBox_UPS.TabIndex = 38
        Me.CheckBox_UPS.Text = "Szukaj w UPS"
        Me.CheckBox_UPS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox_UPS.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.CheckBox_UPS.UseVisualStyleBackColor = True
        '
        'Label_Kontrah
        '
        Me.Label_Kontrah.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Kontrah.BackColor = System.Drawing.Color.Lavender
        Me.Label_Kontrah.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Kontrah.Enabled = False
        Me.Label_Kontrah.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_Kontrah.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label_Kontrah.Location = New System.Drawing.Point(17, 198)
        Me.Label_Kontrah.Name = "Label_Kontrah"
        Me.Label_Kontrah.Size = New System.Drawing.Size(386, 63)
        Me.Label_Kontrah.TabIndex = 49
        Me.Label_Kontrah.Text = "Label3" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Label3" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Label3"
        Me.Label_Kontrah.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(14, 185)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(62, 13)
        Me.Label4.TabIndex = 48
        Me.Label4.Text = "Kontrahent:"
        '
        'Label_ZK
        '
        Me.Label_ZK.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_ZK.BackColor = System.Drawing.Color.Lavender
        Me.Label_ZK.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_ZK.Enabled = False
        Me.Label_ZK.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_ZK.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label_ZK.Location = New System.Drawing.Point(17, 155)
        Me.Label_ZK.Name = "Label_ZK"
        Me.Label_ZK.Size = New System.Drawing.Size(386, 27)
        Me.Label_ZK.TabIndex = 47
        Me.Label_ZK.Text = "Label2"
        Me.Label_ZK.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 139)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 13)
        Me.Label1.TabIndex = 46
        Me.Label1.Text = "Dokument ZK:"
        '
        'CheckBox_MELRATRA
        '
        Me.CheckBox_MELRATRA.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox_MELRATRA.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox_MELRATRA.BackgroundImage = CType(resources.GetObject("CheckBox_MELRATRA.BackgroundImage"), System.Drawing.Image)
        Me.CheckBox_MELRATRA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CheckBox_MELRATRA.Enabled = False
        Me.CheckBox_MELRATRA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.CheckBox_MELRATRA.Image = Global.JK_Paczki_MELRATRA.My.Resources.Resources.CheckBox_UnChecked_16x16
        Me.CheckBox_MELRATRA.Location = New System.Drawing.Point(425, 229)
        Me.CheckBox_MELRATRA.Name = "CheckBox_MELRATRA"
        Me.CheckBox_MELRATRA.Size = New System.Drawing.Size(143, 32)
        Me.CheckBox_MELRATRA.TabIndex = 45
        Me.CheckBox_MELRATRA.Text = "Zapisuj do MELRATRA"
        Me.CheckBox_MELRATRA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox_MELRATRA.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.CheckBox_MELRATRA.UseVisualStyleBackColor = True
        '
        'TextBox_EAN
        '
        Me.TextBox_EAN.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_EAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TextBox_EAN.Location = New System.Drawing.Point(17, 29)
        Me.TextBox_EAN.Name = "TextBox_EAN"
        Me.TextBox_EAN.Size = New System.Drawing.Size(386, 31)
        Me.TextBox_EAN.TabIndex = 44
        Me.TextBox_EAN.Text = "1234567890123"
        Me.TextBox_EAN.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button_Szukaj
        '
        Me.Button_Szukaj.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Szukaj.BackgroundImage = CType(resources.GetObject("Button_Szukaj.BackgroundImage"), System.Drawing.Image)
        Me.Button_Szukaj.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Szukaj.Enabled = False
        Me.Button_Szukaj.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.Button_Szukaj.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Szukaj.Image = Global.JK_Paczki_MELRATRA.My.Resources.Resources.SZUKAJ
        Me.Button_Szukaj.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Szukaj.Location = New System.Drawing.Point(17, 88)
        Me.Button_Szukaj.Name = "Button_Szukaj"
        Me.Button_Szukaj.Size = New System.Drawing.Size(386, 39)
        Me.Button_Szukaj.TabIndex = 35
        Me.Button_Szukaj.Text = "Szukaj dokument ZK"
        Me.Button_Szukaj.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Szukaj.UseVisualStyleBackColor = True
        '
        'Label_kolejne
        '
        Me.Label_kolejne.AutoSize = True
        Me.Label_kolejne.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_kolejne.Location = New System.Drawing.Point(14, 13)
        Me.Label_kolejne.Name = "Label_kolejne"
        Me.Label_kolejne.Size = New System.Drawing.Size(199, 13)
        Me.Label_kolejne.TabIndex = 27
        Me.Label_kolejne.Text = "Wprowadź lub zeskanuj kod EAN:"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(297, 67)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 13)
        Me.Label3.TabIndex = 89
        Me.Label3.Text = "do dzisiaj"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(624, 530)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "Paczki Subiekt GT"
        Me.Controls.SetChildIndex(Me.TableLayoutPanel1, 0)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel_Wiadomosc_SMS.ResumeLayout(False)
        Me.Panel_Wiadomosc_SMS.PerformLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel_Wiadomosc_SMS As System.Windows.Forms.Panel
    Friend WithEvents Button_DPD As System.Windows.Forms.Button
    Friend WithEvents Button_UPS As System.Windows.Forms.Button
    Friend WithEvents CheckBox_UPS As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_DPD As System.Windows.Forms.CheckBox
    Friend WithEvents Button_Szukaj As System.Windows.Forms.Button
    Friend WithEvents Label_kolejne As System.Windows.Forms.Label
    Friend WithEvents TextBox_EAN As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox_MELRATRA As System.Windows.Forms.CheckBox
    Friend WithEvents Label_Kontrah As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label_ZK As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents DTP_DataWysylki As System.Windows.Forms.DateTimePicker
    Friend WithEvents CheckBox_Wyslane As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_NieWyslane As System.Windows.Forms.CheckBox
    Public WithEvents DGV As System.Windows.Forms.DataGridView
    Friend WithEvents Button_Drukuj As System.Windows.Forms.Button
    Friend WithEvents Label_Data As System.Windows.Forms.Label
    Friend WithEvents DGV_DOK_Item_ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_DOK_Item_Blokada As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_DOK_Item_Symbol As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_DOK_Item_Nazwa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_DOK_Item_Uwagi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
