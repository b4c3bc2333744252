Partial Class Form_Zebra
    Inherits JK_Bibliotekax_3_5.Form_Pusta

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle58 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle45 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle46 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Zebra))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle63 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle59 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle65 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle66 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle67 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.RB_PZ = New System.Windows.Forms.RadioButton()
        Me.RB_PW = New System.Windows.Forms.RadioButton()
        Me.RB_Ilosc_Z_Dok = New System.Windows.Forms.RadioButton()
        Me.RB_Ilosc_Z_Reka = New System.Windows.Forms.RadioButton()
        Me.DGV_Elem = New System.Windows.Forms.DataGridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.RB_RO = New System.Windows.Forms.RadioButton()
        Me.RB_RWS = New System.Windows.Forms.RadioButton()
        Me.RB_PWP = New System.Windows.Forms.RadioButton()
        Me.RB_Cennik = New System.Windows.Forms.RadioButton()
        Me.RB_BO = New System.Windows.Forms.RadioButton()
        Me.RB_PA = New System.Windows.Forms.RadioButton()
        Me.RB_FZ = New System.Windows.Forms.RadioButton()
        Me.RB_FS = New System.Windows.Forms.RadioButton()
        Me.RB_WZ = New System.Windows.Forms.RadioButton()
        Me.RB_RW = New System.Windows.Forms.RadioButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Button_Szukaj = New System.Windows.Forms.Button()
        Me.TextBox_Szukaj = New System.Windows.Forms.TextBox()
        Me.DGV_Dok = New System.Windows.Forms.DataGridView()
        Me.DGV_DokumentID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Dokument = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Data = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.TextBox_SzukajElem = New System.Windows.Forms.TextBox()
        Me.Button_Filtruj = New System.Windows.Forms.Button()
        Me.Button_FiltrujKasuj = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.RB_Ilosc_Dost = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboBox_Magazyn = New System.Windows.Forms.ComboBox()
        Me.Button_Drukuj = New System.Windows.Forms.Button()
        Me.Button_Odswiez = New System.Windows.Forms.Button()
        Me.ComboBox_Etykieta = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TSP1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboBox_Firma = New System.Windows.Forms.ComboBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.DGV_Elem_Grupa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Elem_Kod = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Elem_Nazwa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Elem_EAN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Elem_CNetto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Elem_CBrutto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Elem_Cena2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Elem_Ilosc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Elem_Etykiet = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Elem_Opis = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Elem_Kat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Elem_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.DGV_Elem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.DGV_Dok, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        '_Form_Opcje
        '
        Me._Form_Opcje.Location = New System.Drawing.Point(22, 29)
        '
        'RB_PZ
        '
        Me.RB_PZ.AutoSize = True
        Me.RB_PZ.BackColor = System.Drawing.Color.Transparent
        Me.RB_PZ.Checked = True
        Me.RB_PZ.Location = New System.Drawing.Point(10, 3)
        Me.RB_PZ.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.RB_PZ.Name = "RB_PZ"
        Me.RB_PZ.Size = New System.Drawing.Size(39, 17)
        Me.RB_PZ.TabIndex = 75
        Me.RB_PZ.TabStop = True
        Me.RB_PZ.Text = "PZ"
        Me.RB_PZ.UseVisualStyleBackColor = False
        '
        'RB_PW
        '
        Me.RB_PW.AutoSize = True
        Me.RB_PW.BackColor = System.Drawing.Color.Transparent
        Me.RB_PW.Location = New System.Drawing.Point(10, 26)
        Me.RB_PW.Name = "RB_PW"
        Me.RB_PW.Size = New System.Drawing.Size(43, 17)
        Me.RB_PW.TabIndex = 76
        Me.RB_PW.Text = "PW"
        Me.RB_PW.UseVisualStyleBackColor = False
        '
        'RB_Ilosc_Z_Dok
        '
        Me.RB_Ilosc_Z_Dok.BackColor = System.Drawing.Color.Transparent
        Me.RB_Ilosc_Z_Dok.Checked = True
        Me.RB_Ilosc_Z_Dok.Location = New System.Drawing.Point(10, 3)
        Me.RB_Ilosc_Z_Dok.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.RB_Ilosc_Z_Dok.Name = "RB_Ilosc_Z_Dok"
        Me.RB_Ilosc_Z_Dok.Size = New System.Drawing.Size(259, 17)
        Me.RB_Ilosc_Z_Dok.TabIndex = 77
        Me.RB_Ilosc_Z_Dok.TabStop = True
        Me.RB_Ilosc_Z_Dok.Text = "Ilość etykiet na podstawie dokumentu"
        Me.RB_Ilosc_Z_Dok.UseVisualStyleBackColor = False
        '
        'RB_Ilosc_Z_Reka
        '
        Me.RB_Ilosc_Z_Reka.BackColor = System.Drawing.Color.Transparent
        Me.RB_Ilosc_Z_Reka.Location = New System.Drawing.Point(10, 26)
        Me.RB_Ilosc_Z_Reka.Name = "RB_Ilosc_Z_Reka"
        Me.RB_Ilosc_Z_Reka.Size = New System.Drawing.Size(259, 19)
        Me.RB_Ilosc_Z_Reka.TabIndex = 78
        Me.RB_Ilosc_Z_Reka.Text = "Ilość etykiet ustalana ręcznie"
        Me.RB_Ilosc_Z_Reka.UseVisualStyleBackColor = False
        '
        'DGV_Elem
        '
        Me.DGV_Elem.AccessibleName = ""
        Me.DGV_Elem.AllowUserToAddRows = False
        Me.DGV_Elem.AllowUserToDeleteRows = False
        Me.DGV_Elem.AllowUserToResizeRows = False
        Me.DGV_Elem.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV_Elem.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DGV_Elem.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DGV_Elem.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle58.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle58.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        DataGridViewCellStyle58.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle58.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle58.SelectionBackColor = System.Drawing.Color.Orange
        DataGridViewCellStyle58.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle58.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Elem.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle58
        Me.DGV_Elem.ColumnHeadersHeight = 35
        Me.DGV_Elem.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGV_Elem_Grupa, Me.DGV_Elem_Kod, Me.DGV_Elem_Nazwa, Me.DGV_Elem_EAN, Me.DGV_Elem_CNetto, Me.DGV_Elem_CBrutto, Me.DGV_Elem_Cena2, Me.DGV_Elem_Ilosc, Me.DGV_Elem_Etykiet, Me.DGV_Elem_Opis, Me.DGV_Elem_Kat, Me.DGV_Elem_ID})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_Elem.DefaultCellStyle = DataGridViewCellStyle1
        Me.DGV_Elem.EnableHeadersVisualStyles = False
        Me.DGV_Elem.GridColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DGV_Elem.Location = New System.Drawing.Point(0, 0)
        Me.DGV_Elem.Margin = New System.Windows.Forms.Padding(0)
        Me.DGV_Elem.MultiSelect = False
        Me.DGV_Elem.Name = "DGV_Elem"
        DataGridViewCellStyle45.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle45.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle45.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle45.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle45.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle45.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Elem.RowHeadersDefaultCellStyle = DataGridViewCellStyle45
        Me.DGV_Elem.RowHeadersVisible = False
        Me.DGV_Elem.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle46.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle46.SelectionForeColor = System.Drawing.Color.Black
        Me.DGV_Elem.RowsDefaultCellStyle = DataGridViewCellStyle46
        Me.DGV_Elem.RowTemplate.Height = 18
        Me.DGV_Elem.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV_Elem.Size = New System.Drawing.Size(590, 182)
        Me.DGV_Elem.TabIndex = 79
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.RB_RO)
        Me.Panel1.Controls.Add(Me.RB_RWS)
        Me.Panel1.Controls.Add(Me.RB_PWP)
        Me.Panel1.Controls.Add(Me.RB_Cennik)
        Me.Panel1.Controls.Add(Me.RB_BO)
        Me.Panel1.Controls.Add(Me.RB_PA)
        Me.Panel1.Controls.Add(Me.RB_FZ)
        Me.Panel1.Controls.Add(Me.RB_FS)
        Me.Panel1.Controls.Add(Me.RB_WZ)
        Me.Panel1.Controls.Add(Me.RB_RW)
        Me.Panel1.Controls.Add(Me.RB_PZ)
        Me.Panel1.Controls.Add(Me.RB_PW)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(6, 6)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(224, 93)
        Me.Panel1.TabIndex = 80
        '
        'RB_RO
        '
        Me.RB_RO.AutoSize = True
        Me.RB_RO.BackColor = System.Drawing.Color.Transparent
        Me.RB_RO.Location = New System.Drawing.Point(59, 49)
        Me.RB_RO.Name = "RB_RO"
        Me.RB_RO.Size = New System.Drawing.Size(41, 17)
        Me.RB_RO.TabIndex = 86
        Me.RB_RO.Text = "RO"
        Me.RB_RO.UseVisualStyleBackColor = False
        '
        'RB_RWS
        '
        Me.RB_RWS.AutoSize = True
        Me.RB_RWS.BackColor = System.Drawing.Color.Transparent
        Me.RB_RWS.Location = New System.Drawing.Point(152, 26)
        Me.RB_RWS.Name = "RB_RWS"
        Me.RB_RWS.Size = New System.Drawing.Size(51, 17)
        Me.RB_RWS.TabIndex = 85
        Me.RB_RWS.Text = "RWS"
        Me.RB_RWS.UseVisualStyleBackColor = False
        '
        'RB_PWP
        '
        Me.RB_PWP.AutoSize = True
        Me.RB_PWP.BackColor = System.Drawing.Color.Transparent
        Me.RB_PWP.Location = New System.Drawing.Point(152, 3)
        Me.RB_PWP.Name = "RB_PWP"
        Me.RB_PWP.Size = New System.Drawing.Size(50, 17)
        Me.RB_PWP.TabIndex = 84
        Me.RB_PWP.Text = "PWP"
        Me.RB_PWP.UseVisualStyleBackColor = False
        '
        'RB_Cennik
        '
        Me.RB_Cennik.AutoSize = True
        Me.RB_Cennik.BackColor = System.Drawing.Color.Transparent
        Me.RB_Cennik.Location = New System.Drawing.Point(10, 72)
        Me.RB_Cennik.Name = "RB_Cennik"
        Me.RB_Cennik.Size = New System.Drawing.Size(73, 17)
        Me.RB_Cennik.TabIndex = 83
        Me.RB_Cennik.Text = "Z cennika"
        Me.RB_Cennik.UseVisualStyleBackColor = False
        '
        'RB_BO
        '
        Me.RB_BO.AutoSize = True
        Me.RB_BO.BackColor = System.Drawing.Color.Transparent
        Me.RB_BO.Location = New System.Drawing.Point(108, 49)
        Me.RB_BO.Name = "RB_BO"
        Me.RB_BO.Size = New System.Drawing.Size(40, 17)
        Me.RB_BO.TabIndex = 82
        Me.RB_BO.Text = "BO"
        Me.RB_BO.UseVisualStyleBackColor = False
        '
        'RB_PA
        '
        Me.RB_PA.AutoSize = True
        Me.RB_PA.BackColor = System.Drawing.Color.Transparent
        Me.RB_PA.Location = New System.Drawing.Point(10, 49)
        Me.RB_PA.Name = "RB_PA"
        Me.RB_PA.Size = New System.Drawing.Size(39, 17)
        Me.RB_PA.TabIndex = 81
        Me.RB_PA.Text = "PA"
        Me.RB_PA.UseVisualStyleBackColor = False
        '
        'RB_FZ
        '
        Me.RB_FZ.AutoSize = True
        Me.RB_FZ.BackColor = System.Drawing.Color.Transparent
        Me.RB_FZ.Location = New System.Drawing.Point(108, 26)
        Me.RB_FZ.Name = "RB_FZ"
        Me.RB_FZ.Size = New System.Drawing.Size(38, 17)
        Me.RB_FZ.TabIndex = 80
        Me.RB_FZ.Text = "FZ"
        Me.RB_FZ.UseVisualStyleBackColor = False
        '
        'RB_FS
        '
        Me.RB_FS.AutoSize = True
        Me.RB_FS.BackColor = System.Drawing.Color.Transparent
        Me.RB_FS.Location = New System.Drawing.Point(108, 3)
        Me.RB_FS.Name = "RB_FS"
        Me.RB_FS.Size = New System.Drawing.Size(38, 17)
        Me.RB_FS.TabIndex = 79
        Me.RB_FS.Text = "FS"
        Me.RB_FS.UseVisualStyleBackColor = False
        '
        'RB_WZ
        '
        Me.RB_WZ.AutoSize = True
        Me.RB_WZ.BackColor = System.Drawing.Color.Transparent
        Me.RB_WZ.Location = New System.Drawing.Point(59, 3)
        Me.RB_WZ.Name = "RB_WZ"
        Me.RB_WZ.Size = New System.Drawing.Size(43, 17)
        Me.RB_WZ.TabIndex = 78
        Me.RB_WZ.Text = "WZ"
        Me.RB_WZ.UseVisualStyleBackColor = False
        '
        'RB_RW
        '
        Me.RB_RW.AutoSize = True
        Me.RB_RW.BackColor = System.Drawing.Color.Transparent
        Me.RB_RW.Location = New System.Drawing.Point(59, 26)
        Me.RB_RW.Name = "RB_RW"
        Me.RB_RW.Size = New System.Drawing.Size(44, 17)
        Me.RB_RW.TabIndex = 77
        Me.RB_RW.Text = "RW"
        Me.RB_RW.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Button_Szukaj)
        Me.Panel2.Controls.Add(Me.TextBox_Szukaj)
        Me.Panel2.Controls.Add(Me.DGV_Dok)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(256, 209)
        Me.Panel2.TabIndex = 81
        '
        'Button_Szukaj
        '
        Me.Button_Szukaj.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Szukaj.BackgroundImage = CType(resources.GetObject("Button_Szukaj.BackgroundImage"), System.Drawing.Image)
        Me.Button_Szukaj.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Szukaj.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.Button_Szukaj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Szukaj.Location = New System.Drawing.Point(190, 185)
        Me.Button_Szukaj.Margin = New System.Windows.Forms.Padding(3, 3, 0, 0)
        Me.Button_Szukaj.Name = "Button_Szukaj"
        Me.Button_Szukaj.Size = New System.Drawing.Size(66, 24)
        Me.Button_Szukaj.TabIndex = 90
        Me.Button_Szukaj.Text = "Filtruj"
        Me.Button_Szukaj.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Szukaj.UseVisualStyleBackColor = True
        '
        'TextBox_Szukaj
        '
        Me.TextBox_Szukaj.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Szukaj.Location = New System.Drawing.Point(1, 187)
        Me.TextBox_Szukaj.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.TextBox_Szukaj.Name = "TextBox_Szukaj"
        Me.TextBox_Szukaj.Size = New System.Drawing.Size(187, 20)
        Me.TextBox_Szukaj.TabIndex = 89
        '
        'DGV_Dok
        '
        Me.DGV_Dok.AccessibleName = ""
        Me.DGV_Dok.AllowUserToAddRows = False
        Me.DGV_Dok.AllowUserToDeleteRows = False
        Me.DGV_Dok.AllowUserToResizeRows = False
        Me.DGV_Dok.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV_Dok.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DGV_Dok.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DGV_Dok.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.Orange
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Dok.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DGV_Dok.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_Dok.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGV_DokumentID, Me.DGV_Dokument, Me.DGV_Data})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_Dok.DefaultCellStyle = DataGridViewCellStyle3
        Me.DGV_Dok.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DGV_Dok.EnableHeadersVisualStyles = False
        Me.DGV_Dok.GridColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DGV_Dok.Location = New System.Drawing.Point(1, 0)
        Me.DGV_Dok.Margin = New System.Windows.Forms.Padding(0)
        Me.DGV_Dok.MultiSelect = False
        Me.DGV_Dok.Name = "DGV_Dok"
        Me.DGV_Dok.ReadOnly = True
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Dok.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DGV_Dok.RowHeadersVisible = False
        Me.DGV_Dok.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.Black
        Me.DGV_Dok.RowsDefaultCellStyle = DataGridViewCellStyle5
        Me.DGV_Dok.RowTemplate.Height = 18
        Me.DGV_Dok.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV_Dok.Size = New System.Drawing.Size(255, 182)
        Me.DGV_Dok.TabIndex = 72
        '
        'DGV_DokumentID
        '
        Me.DGV_DokumentID.DataPropertyName = "trn_trnid"
        Me.DGV_DokumentID.HeaderText = "ID"
        Me.DGV_DokumentID.Name = "DGV_DokumentID"
        Me.DGV_DokumentID.ReadOnly = True
        Me.DGV_DokumentID.Visible = False
        '
        'DGV_Dokument
        '
        Me.DGV_Dokument.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DGV_Dokument.DataPropertyName = "trn_numerpelny"
        Me.DGV_Dokument.HeaderText = "Dokument"
        Me.DGV_Dokument.Name = "DGV_Dokument"
        Me.DGV_Dokument.ReadOnly = True
        '
        'DGV_Data
        '
        Me.DGV_Data.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DGV_Data.DataPropertyName = "TrN_DataDok"
        DataGridViewCellStyle63.Format = "d"
        DataGridViewCellStyle63.NullValue = Nothing
        DataGridViewCellStyle63.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_Data.DefaultCellStyle = DataGridViewCellStyle63
        Me.DGV_Data.HeaderText = "Data"
        Me.DGV_Data.Name = "DGV_Data"
        Me.DGV_Data.ReadOnly = True
        Me.DGV_Data.Width = 58
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel2.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.InsetDouble
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(12, 12)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(236, 105)
        Me.TableLayoutPanel2.TabIndex = 82
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel3.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel3.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.InsetDouble
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.SplitContainer1, 0, 0)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(12, 123)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(870, 225)
        Me.TableLayoutPanel3.TabIndex = 83
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BackColor = System.Drawing.Color.Transparent
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(6, 6)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel3)
        Me.SplitContainer1.Size = New System.Drawing.Size(858, 213)
        Me.SplitContainer1.SplitterDistance = 260
        Me.SplitContainer1.TabIndex = 84
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.TextBox_SzukajElem)
        Me.Panel3.Controls.Add(Me.Button_Filtruj)
        Me.Panel3.Controls.Add(Me.Button_FiltrujKasuj)
        Me.Panel3.Controls.Add(Me.DGV_Elem)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(590, 209)
        Me.Panel3.TabIndex = 80
        '
        'TextBox_SzukajElem
        '
        Me.TextBox_SzukajElem.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_SzukajElem.Location = New System.Drawing.Point(0, 187)
        Me.TextBox_SzukajElem.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.TextBox_SzukajElem.Name = "TextBox_SzukajElem"
        Me.TextBox_SzukajElem.Size = New System.Drawing.Size(410, 20)
        Me.TextBox_SzukajElem.TabIndex = 93
        '
        'Button_Filtruj
        '
        Me.Button_Filtruj.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Filtruj.BackgroundImage = CType(resources.GetObject("Button_Filtruj.BackgroundImage"), System.Drawing.Image)
        Me.Button_Filtruj.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Filtruj.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.Button_Filtruj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Filtruj.Location = New System.Drawing.Point(413, 185)
        Me.Button_Filtruj.Margin = New System.Windows.Forms.Padding(3, 3, 0, 0)
        Me.Button_Filtruj.Name = "Button_Filtruj"
        Me.Button_Filtruj.Size = New System.Drawing.Size(66, 24)
        Me.Button_Filtruj.TabIndex = 92
        Me.Button_Filtruj.Text = "Filtruj"
        Me.Button_Filtruj.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Filtruj.UseVisualStyleBackColor = True
        '
        'Button_FiltrujKasuj
        '
        Me.Button_FiltrujKasuj.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_FiltrujKasuj.BackgroundImage = CType(resources.GetObject("Button_FiltrujKasuj.BackgroundImage"), System.Drawing.Image)
        Me.Button_FiltrujKasuj.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_FiltrujKasuj.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.Button_FiltrujKasuj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_FiltrujKasuj.Location = New System.Drawing.Point(482, 185)
        Me.Button_FiltrujKasuj.Margin = New System.Windows.Forms.Padding(3, 3, 0, 0)
        Me.Button_FiltrujKasuj.Name = "Button_FiltrujKasuj"
        Me.Button_FiltrujKasuj.Size = New System.Drawing.Size(108, 24)
        Me.Button_FiltrujKasuj.TabIndex = 91
        Me.Button_FiltrujKasuj.Text = "Kasuj filtr"
        Me.Button_FiltrujKasuj.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_FiltrujKasuj.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.InsetDouble
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel4, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(254, 12)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(295, 105)
        Me.TableLayoutPanel1.TabIndex = 83
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.RB_Ilosc_Dost)
        Me.Panel4.Controls.Add(Me.Label3)
        Me.Panel4.Controls.Add(Me.ComboBox_Magazyn)
        Me.Panel4.Controls.Add(Me.RB_Ilosc_Z_Reka)
        Me.Panel4.Controls.Add(Me.RB_Ilosc_Z_Dok)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(6, 6)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(283, 93)
        Me.Panel4.TabIndex = 80
        '
        'RB_Ilosc_Dost
        '
        Me.RB_Ilosc_Dost.BackColor = System.Drawing.Color.Transparent
        Me.RB_Ilosc_Dost.Enabled = False
        Me.RB_Ilosc_Dost.Location = New System.Drawing.Point(10, 51)
        Me.RB_Ilosc_Dost.Name = "RB_Ilosc_Dost"
        Me.RB_Ilosc_Dost.Size = New System.Drawing.Size(133, 34)
        Me.RB_Ilosc_Dost.TabIndex = 90
        Me.RB_Ilosc_Dost.Text = "Ilość etykiet = dostępne"
        Me.RB_Ilosc_Dost.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(149, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 13)
        Me.Label3.TabIndex = 89
        Me.Label3.Text = "Magazyn"
        '
        'ComboBox_Magazyn
        '
        Me.ComboBox_Magazyn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Magazyn.Enabled = False
        Me.ComboBox_Magazyn.FormattingEnabled = True
        Me.ComboBox_Magazyn.Location = New System.Drawing.Point(149, 64)
        Me.ComboBox_Magazyn.Name = "ComboBox_Magazyn"
        Me.ComboBox_Magazyn.Size = New System.Drawing.Size(131, 21)
        Me.ComboBox_Magazyn.TabIndex = 88
        '
        'Button_Drukuj
        '
        Me.Button_Drukuj.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Drukuj.BackgroundImage = CType(resources.GetObject("Button_Drukuj.BackgroundImage"), System.Drawing.Image)
        Me.Button_Drukuj.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Drukuj.Enabled = False
        Me.Button_Drukuj.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.Button_Drukuj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Drukuj.Image = CType(resources.GetObject("Button_Drukuj.Image"), System.Drawing.Image)
        Me.Button_Drukuj.Location = New System.Drawing.Point(766, 12)
        Me.Button_Drukuj.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.Button_Drukuj.Name = "Button_Drukuj"
        Me.Button_Drukuj.Size = New System.Drawing.Size(116, 59)
        Me.Button_Drukuj.TabIndex = 84
        Me.Button_Drukuj.Text = "Drukuj"
        Me.Button_Drukuj.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Drukuj.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Drukuj.UseVisualStyleBackColor = True
        '
        'Button_Odswiez
        '
        Me.Button_Odswiez.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Odswiez.BackgroundImage = CType(resources.GetObject("Button_Odswiez.BackgroundImage"), System.Drawing.Image)
        Me.Button_Odswiez.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Odswiez.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.Button_Odswiez.Image = CType(resources.GetObject("Button_Odswiez.Image"), System.Drawing.Image)
        Me.Button_Odswiez.Location = New System.Drawing.Point(794, 74)
        Me.Button_Odswiez.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.Button_Odswiez.Name = "Button_Odswiez"
        Me.Button_Odswiez.Size = New System.Drawing.Size(88, 37)
        Me.Button_Odswiez.TabIndex = 85
        Me.Button_Odswiez.Text = "Odśwież"
        Me.Button_Odswiez.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Odswiez.UseVisualStyleBackColor = True
        '
        'ComboBox_Etykieta
        '
        Me.ComboBox_Etykieta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Etykieta.FormattingEnabled = True
        Me.ComboBox_Etykieta.Location = New System.Drawing.Point(558, 86)
        Me.ComboBox_Etykieta.Name = "ComboBox_Etykieta"
        Me.ComboBox_Etykieta.Size = New System.Drawing.Size(169, 21)
        Me.ComboBox_Etykieta.TabIndex = 86
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(555, 66)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 13)
        Me.Label1.TabIndex = 87
        Me.Label1.Text = "Etykieta"
        '
        'TSP1
        '
        Me.TSP1.Name = "TSP1"
        Me.TSP1.Size = New System.Drawing.Size(100, 23)
        Me.TSP1.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.TSP1.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(555, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 13)
        Me.Label2.TabIndex = 89
        Me.Label2.Text = "Firma"
        '
        'ComboBox_Firma
        '
        Me.ComboBox_Firma.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Firma.FormattingEnabled = True
        Me.ComboBox_Firma.Location = New System.Drawing.Point(558, 31)
        Me.ComboBox_Firma.Name = "ComboBox_Firma"
        Me.ComboBox_Firma.Size = New System.Drawing.Size(169, 21)
        Me.ComboBox_Firma.TabIndex = 88
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'DGV_Elem_Grupa
        '
        Me.DGV_Elem_Grupa.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DGV_Elem_Grupa.DataPropertyName = "Grupa"
        Me.DGV_Elem_Grupa.HeaderText = "Gr.tow."
        Me.DGV_Elem_Grupa.Name = "DGV_Elem_Grupa"
        Me.DGV_Elem_Grupa.Width = 72
        '
        'DGV_Elem_Kod
        '
        Me.DGV_Elem_Kod.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DGV_Elem_Kod.DataPropertyName = "tre_twrkod"
        Me.DGV_Elem_Kod.HeaderText = "Kod"
        Me.DGV_Elem_Kod.Name = "DGV_Elem_Kod"
        Me.DGV_Elem_Kod.ReadOnly = True
        Me.DGV_Elem_Kod.Width = 53
        '
        'DGV_Elem_Nazwa
        '
        Me.DGV_Elem_Nazwa.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DGV_Elem_Nazwa.DataPropertyName = "tre_twrnazwa"
        Me.DGV_Elem_Nazwa.HeaderText = "Nazwa"
        Me.DGV_Elem_Nazwa.Name = "DGV_Elem_Nazwa"
        Me.DGV_Elem_Nazwa.ReadOnly = True
        '
        'DGV_Elem_EAN
        '
        Me.DGV_Elem_EAN.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DGV_Elem_EAN.DataPropertyName = "tre_twrean"
        Me.DGV_Elem_EAN.HeaderText = "EAN"
        Me.DGV_Elem_EAN.Name = "DGV_Elem_EAN"
        Me.DGV_Elem_EAN.ReadOnly = True
        Me.DGV_Elem_EAN.Width = 56
        '
        'DGV_Elem_CNetto
        '
        Me.DGV_Elem_CNetto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DGV_Elem_CNetto.DataPropertyName = "TwC_WartoscN"
        DataGridViewCellStyle59.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle59.Format = "N2"
        DataGridViewCellStyle59.NullValue = "0,00"
        Me.DGV_Elem_CNetto.DefaultCellStyle = DataGridViewCellStyle59
        Me.DGV_Elem_CNetto.HeaderText = "C.Netto"
        Me.DGV_Elem_CNetto.Name = "DGV_Elem_CNetto"
        Me.DGV_Elem_CNetto.Width = 60
        '
        'DGV_Elem_CBrutto
        '
        Me.DGV_Elem_CBrutto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DGV_Elem_CBrutto.DataPropertyName = "TwC_WartoscB"
        DataGridViewCellStyle65.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle65.Format = "N2"
        DataGridViewCellStyle65.NullValue = "0,00"
        Me.DGV_Elem_CBrutto.DefaultCellStyle = DataGridViewCellStyle65
        Me.DGV_Elem_CBrutto.HeaderText = "C.Brutto"
        Me.DGV_Elem_CBrutto.Name = "DGV_Elem_CBrutto"
        Me.DGV_Elem_CBrutto.Width = 60
        '
        'DGV_Elem_Cena2
        '
        Me.DGV_Elem_Cena2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DGV_Elem_Cena2.DataPropertyName = "cena2"
        DataGridViewCellStyle66.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle66.Format = "N2"
        DataGridViewCellStyle66.NullValue = "0,00"
        Me.DGV_Elem_Cena2.DefaultCellStyle = DataGridViewCellStyle66
        Me.DGV_Elem_Cena2.HeaderText = "C.cennik."
        Me.DGV_Elem_Cena2.Name = "DGV_Elem_Cena2"
        Me.DGV_Elem_Cena2.Width = 80
        '
        'DGV_Elem_Ilosc
        '
        Me.DGV_Elem_Ilosc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DGV_Elem_Ilosc.DataPropertyName = "tre_IloscJM"
        DataGridViewCellStyle67.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle67.Format = "N0"
        DataGridViewCellStyle67.NullValue = Nothing
        Me.DGV_Elem_Ilosc.DefaultCellStyle = DataGridViewCellStyle67
        Me.DGV_Elem_Ilosc.HeaderText = "Ilość"
        Me.DGV_Elem_Ilosc.Name = "DGV_Elem_Ilosc"
        Me.DGV_Elem_Ilosc.ReadOnly = True
        Me.DGV_Elem_Ilosc.Width = 60
        '
        'DGV_Elem_Etykiet
        '
        Me.DGV_Elem_Etykiet.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N0"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.DGV_Elem_Etykiet.DefaultCellStyle = DataGridViewCellStyle6
        Me.DGV_Elem_Etykiet.HeaderText = "Ilość etykiet"
        Me.DGV_Elem_Etykiet.Name = "DGV_Elem_Etykiet"
        Me.DGV_Elem_Etykiet.Width = 60
        '
        'DGV_Elem_Opis
        '
        Me.DGV_Elem_Opis.DataPropertyName = "TrE_TwrOpis"
        Me.DGV_Elem_Opis.HeaderText = "Opis"
        Me.DGV_Elem_Opis.Name = "DGV_Elem_Opis"
        Me.DGV_Elem_Opis.Visible = False
        '
        'DGV_Elem_Kat
        '
        Me.DGV_Elem_Kat.DataPropertyName = "TrE_TwrNumerKat"
        Me.DGV_Elem_Kat.HeaderText = "Twr_NumerKat"
        Me.DGV_Elem_Kat.Name = "DGV_Elem_Kat"
        Me.DGV_Elem_Kat.Visible = False
        '
        'DGV_Elem_ID
        '
        Me.DGV_Elem_ID.DataPropertyName = "tre_treid"
        Me.DGV_Elem_ID.HeaderText = "ID"
        Me.DGV_Elem_ID.Name = "DGV_Elem_ID"
        Me.DGV_Elem_ID.ReadOnly = True
        Me.DGV_Elem_ID.Visible = False
        '
        'Form_Zebra
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(894, 383)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ComboBox_Firma)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ComboBox_Etykieta)
        Me.Controls.Add(Me.Button_Odswiez)
        Me.Controls.Add(Me.Button_Drukuj)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.TableLayoutPanel3)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(792, 378)
        Me.Name = "Form_Zebra"
        Me.Text = "SOLLAZO Zebra"
        Me.Controls.SetChildIndex(Me.TableLayoutPanel2, 0)
        Me.Controls.SetChildIndex(Me.TableLayoutPanel3, 0)
        Me.Controls.SetChildIndex(Me.TableLayoutPanel1, 0)
        Me.Controls.SetChildIndex(Me.Button_Drukuj, 0)
        Me.Controls.SetChildIndex(Me.Button_Odswiez, 0)
        Me.Controls.SetChildIndex(Me.ComboBox_Etykieta, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.ComboBox_Firma, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        CType(Me.DGV_Elem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.DGV_Dok, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
