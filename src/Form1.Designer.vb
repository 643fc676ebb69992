<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits JK_Bibliotekax_3_5.Form_Pusta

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
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Button_Wczytaj = New System.Windows.Forms.Button()
        Me.DGV_Dok = New System.Windows.Forms.DataGridView()
        Me.DGV_Dok_wyslij = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DGV_Dok_Eksport = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DGV_Dok_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Dok_NumerPelny = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Dok_DataDok = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Dok_Kontrahent = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Dok_Magazyn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Dok_Netto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Dok_VAT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Dok_Brutto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Dok_Waluta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Dok_fpl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.CheckBox_FS = New System.Windows.Forms.CheckBox()
        Me.CheckBox_FSkor = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PA = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PAkor = New System.Windows.Forms.CheckBox()
        Me.CheckBox_FZ = New System.Windows.Forms.CheckBox()
        Me.CheckBox_FZkor = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CheckBox_rVAT = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.ComboBox_Magazyny = New System.Windows.Forms.ComboBox()
        Me.RadioButton_Magazyn_ALL = New System.Windows.Forms.RadioButton()
        Me.RadioButton_Magazyn = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.RadioButton_Check = New System.Windows.Forms.RadioButton()
        Me.RadioButton_ALL = New System.Windows.Forms.RadioButton()
        Me.RadioButton_NEW = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.Button_Zapisz = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.RadioButton_Lista = New System.Windows.Forms.RadioButton()
        Me.RadioButton_VAT = New System.Windows.Forms.RadioButton()
        Me.CheckBox_VATS = New System.Windows.Forms.CheckBox()
        Me.CheckBox_VATZ = New System.Windows.Forms.CheckBox()
        CType(Me.DGV_Dok, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        '_Form_Opcje
        '
        _Form_Opcje.Location = New System.Drawing.Point(132, 132)
        '
        'Button_Wczytaj
        '
        Me.Button_Wczytaj.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Wczytaj.BackgroundImage = CType(resources.GetObject("Button_Wczytaj.BackgroundImage"), System.Drawing.Image)
        Me.Button_Wczytaj.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Wczytaj.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.Button_Wczytaj.Image = CType(resources.GetObject("Button_Wczytaj.Image"), System.Drawing.Image)
        Me.Button_Wczytaj.Location = New System.Drawing.Point(12, 205)
        Me.Button_Wczytaj.Name = "Button_Wczytaj"
        Me.Button_Wczytaj.Size = New System.Drawing.Size(906, 60)
        Me.Button_Wczytaj.TabIndex = 79
        Me.Button_Wczytaj.Text = "Wczytaj dokumenty z Optimy - odśwież"
        Me.Button_Wczytaj.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Wczytaj.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Wczytaj.UseVisualStyleBackColor = True
        '
        'DGV_Dok
        '
        Me.DGV_Dok.AllowUserToAddRows = False
        Me.DGV_Dok.AllowUserToDeleteRows = False
        Me.DGV_Dok.AllowUserToResizeColumns = False
        Me.DGV_Dok.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.LightYellow
        Me.DGV_Dok.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DGV_Dok.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV_Dok.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.DGV_Dok.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DGV_Dok.BackgroundColor = System.Drawing.SystemColors.ActiveCaptionText
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.LightBlue
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Dok.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DGV_Dok.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_Dok.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGV_Dok_wyslij, Me.DGV_Dok_Eksport, Me.DGV_Dok_ID, Me.DGV_Dok_NumerPelny, Me.DGV_Dok_DataDok, Me.DGV_Dok_Kontrahent, Me.DGV_Dok_Magazyn, Me.DGV_Dok_Netto, Me.DGV_Dok_VAT, Me.DGV_Dok_Brutto, Me.DGV_Dok_Waluta, Me.DGV_Dok_fpl})
        Me.DGV_Dok.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DGV_Dok.Location = New System.Drawing.Point(9, 19)
        Me.DGV_Dok.MultiSelect = False
        Me.DGV_Dok.Name = "DGV_Dok"
        Me.DGV_Dok.RowHeadersVisible = False
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        Me.DGV_Dok.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.DGV_Dok.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV_Dok.Size = New System.Drawing.Size(891, 152)
        Me.DGV_Dok.TabIndex = 92
        '
        'DGV_Dok_wyslij
        '
        Me.DGV_Dok_wyslij.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
        Me.DGV_Dok_wyslij.HeaderText = ""
        Me.DGV_Dok_wyslij.Name = "DGV_Dok_wyslij"
        Me.DGV_Dok_wyslij.Width = 5
        '
        'DGV_Dok_Eksport
        '
        Me.DGV_Dok_Eksport.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
        Me.DGV_Dok_Eksport.DataPropertyName = "Eksport"
        Me.DGV_Dok_Eksport.HeaderText = "E"
        Me.DGV_Dok_Eksport.Name = "DGV_Dok_Eksport"
        Me.DGV_Dok_Eksport.ReadOnly = True
        Me.DGV_Dok_Eksport.Width = 5
        '
        'DGV_Dok_ID
        '
        Me.DGV_Dok_ID.DataPropertyName = "trn_trnid"
        Me.DGV_Dok_ID.HeaderText = "id"
        Me.DGV_Dok_ID.Name = "DGV_Dok_ID"
        Me.DGV_Dok_ID.ReadOnly = True
        Me.DGV_Dok_ID.Visible = False
        Me.DGV_Dok_ID.Width = 21
        '
        'DGV_Dok_NumerPelny
        '
        Me.DGV_Dok_NumerPelny.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
        Me.DGV_Dok_NumerPelny.DataPropertyName = "trn_numerpelny"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_Dok_NumerPelny.DefaultCellStyle = DataGridViewCellStyle4
        Me.DGV_Dok_NumerPelny.HeaderText = "Nr.dokumentu"
        Me.DGV_Dok_NumerPelny.Name = "DGV_Dok_NumerPelny"
        Me.DGV_Dok_NumerPelny.ReadOnly = True
        Me.DGV_Dok_NumerPelny.Width = 5
        '
        'DGV_Dok_DataDok
        '
        Me.DGV_Dok_DataDok.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DGV_Dok_DataDok.DataPropertyName = "trn_datadok"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.Format = "d"
        DataGridViewCellStyle5.NullValue = Nothing
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_Dok_DataDok.DefaultCellStyle = DataGridViewCellStyle5
        Me.DGV_Dok_DataDok.HeaderText = "Data"
        Me.DGV_Dok_DataDok.Name = "DGV_Dok_DataDok"
        Me.DGV_Dok_DataDok.ReadOnly = True
        Me.DGV_Dok_DataDok.Width = 55
        '
        'DGV_Dok_Kontrahent
        '
        Me.DGV_Dok_Kontrahent.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DGV_Dok_Kontrahent.DataPropertyName = "Trn_PodNazwa1"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Dok_Kontrahent.DefaultCellStyle = DataGridViewCellStyle6
        Me.DGV_Dok_Kontrahent.HeaderText = "Kontrahent"
        Me.DGV_Dok_Kontrahent.Name = "DGV_Dok_Kontrahent"
        Me.DGV_Dok_Kontrahent.ReadOnly = True
        '
        'DGV_Dok_Magazyn
        '
        Me.DGV_Dok_Magazyn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DGV_Dok_Magazyn.DataPropertyName = "Mag_Symbol"
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_Dok_Magazyn.DefaultCellStyle = DataGridViewCellStyle7
        Me.DGV_Dok_Magazyn.HeaderText = "Magazyn"
        Me.DGV_Dok_Magazyn.Name = "DGV_Dok_Magazyn"
        Me.DGV_Dok_Magazyn.Width = 75
        '
        'DGV_Dok_Netto
        '
        Me.DGV_Dok_Netto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DGV_Dok_Netto.DataPropertyName = "Trn_RazemNettoWal"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "N2"
        DataGridViewCellStyle8.NullValue = "0,00"
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_Dok_Netto.DefaultCellStyle = DataGridViewCellStyle8
        Me.DGV_Dok_Netto.HeaderText = "Netto"
        Me.DGV_Dok_Netto.Name = "DGV_Dok_Netto"
        Me.DGV_Dok_Netto.ReadOnly = True
        Me.DGV_Dok_Netto.Width = 58
        '
        'DGV_Dok_VAT
        '
        Me.DGV_Dok_VAT.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DGV_Dok_VAT.DataPropertyName = "Trn_RazemVatWal"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "N2"
        DataGridViewCellStyle9.NullValue = "0,00"
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_Dok_VAT.DefaultCellStyle = DataGridViewCellStyle9
        Me.DGV_Dok_VAT.HeaderText = "Vat"
        Me.DGV_Dok_VAT.Name = "DGV_Dok_VAT"
        Me.DGV_Dok_VAT.ReadOnly = True
        Me.DGV_Dok_VAT.Width = 48
        '
        'DGV_Dok_Brutto
        '
        Me.DGV_Dok_Brutto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DGV_Dok_Brutto.DataPropertyName = "TrN_RazemBruttoWal"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "N2"
        DataGridViewCellStyle10.NullValue = "0,00"
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_Dok_Brutto.DefaultCellStyle = DataGridViewCellStyle10
        Me.DGV_Dok_Brutto.HeaderText = "Brutto"
        Me.DGV_Dok_Brutto.Name = "DGV_Dok_Brutto"
        Me.DGV_Dok_Brutto.ReadOnly = True
        Me.DGV_Dok_Brutto.Width = 60
        '
        'DGV_Dok_Waluta
        '
        Me.DGV_Dok_Waluta.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DGV_Dok_Waluta.DataPropertyName = "TrN_Waluta"
        Me.DGV_Dok_Waluta.HeaderText = "Wal"
        Me.DGV_Dok_Waluta.Name = "DGV_Dok_Waluta"
        Me.DGV_Dok_Waluta.ReadOnly = True
        Me.DGV_Dok_Waluta.Width = 51
        '
        'DGV_Dok_fpl
        '
        Me.DGV_Dok_fpl.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DGV_Dok_fpl.DataPropertyName = "Fpl_Nazwa"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_Dok_fpl.DefaultCellStyle = DataGridViewCellStyle11
        Me.DGV_Dok_fpl.HeaderText = "Płatność"
        Me.DGV_Dok_fpl.Name = "DGV_Dok_fpl"
        Me.DGV_Dok_fpl.Width = 75
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(126, 22)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(91, 20)
        Me.DateTimePicker1.TabIndex = 104
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker2.Location = New System.Drawing.Point(248, 22)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(91, 20)
        Me.DateTimePicker2.TabIndex = 105
        '
        'CheckBox_FS
        '
        Me.CheckBox_FS.AutoSize = True
        Me.CheckBox_FS.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox_FS.Checked = True
        Me.CheckBox_FS.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_FS.Location = New System.Drawing.Point(16, 21)
        Me.CheckBox_FS.Name = "CheckBox_FS"
        Me.CheckBox_FS.Size = New System.Drawing.Size(39, 17)
        Me.CheckBox_FS.TabIndex = 106
        Me.CheckBox_FS.Text = "FS"
        Me.CheckBox_FS.UseVisualStyleBackColor = False
        '
        'CheckBox_FSkor
        '
        Me.CheckBox_FSkor.AutoSize = True
        Me.CheckBox_FSkor.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox_FSkor.Checked = True
        Me.CheckBox_FSkor.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_FSkor.Location = New System.Drawing.Point(16, 44)
        Me.CheckBox_FSkor.Name = "CheckBox_FSkor"
        Me.CheckBox_FSkor.Size = New System.Drawing.Size(57, 17)
        Me.CheckBox_FSkor.TabIndex = 107
        Me.CheckBox_FSkor.Text = "FS kor"
        Me.CheckBox_FSkor.UseVisualStyleBackColor = False
        '
        'CheckBox_PA
        '
        Me.CheckBox_PA.AutoSize = True
        Me.CheckBox_PA.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox_PA.Checked = True
        Me.CheckBox_PA.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_PA.Location = New System.Drawing.Point(127, 21)
        Me.CheckBox_PA.Name = "CheckBox_PA"
        Me.CheckBox_PA.Size = New System.Drawing.Size(40, 17)
        Me.CheckBox_PA.TabIndex = 108
        Me.CheckBox_PA.Text = "PA"
        Me.CheckBox_PA.UseVisualStyleBackColor = False
        '
        'CheckBox_PAkor
        '
        Me.CheckBox_PAkor.AutoSize = True
        Me.CheckBox_PAkor.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox_PAkor.Checked = True
        Me.CheckBox_PAkor.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_PAkor.Location = New System.Drawing.Point(127, 44)
        Me.CheckBox_PAkor.Name = "CheckBox_PAkor"
        Me.CheckBox_PAkor.Size = New System.Drawing.Size(58, 17)
        Me.CheckBox_PAkor.TabIndex = 109
        Me.CheckBox_PAkor.Text = "PA kor"
        Me.CheckBox_PAkor.UseVisualStyleBackColor = False
        '
        'CheckBox_FZ
        '
        Me.CheckBox_FZ.AutoSize = True
        Me.CheckBox_FZ.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox_FZ.Checked = True
        Me.CheckBox_FZ.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_FZ.Location = New System.Drawing.Point(239, 21)
        Me.CheckBox_FZ.Name = "CheckBox_FZ"
        Me.CheckBox_FZ.Size = New System.Drawing.Size(39, 17)
        Me.CheckBox_FZ.TabIndex = 110
        Me.CheckBox_FZ.Text = "FZ"
        Me.CheckBox_FZ.UseVisualStyleBackColor = False
        '
        'CheckBox_FZkor
        '
        Me.CheckBox_FZkor.AutoSize = True
        Me.CheckBox_FZkor.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox_FZkor.Checked = True
        Me.CheckBox_FZkor.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_FZkor.Location = New System.Drawing.Point(239, 44)
        Me.CheckBox_FZkor.Name = "CheckBox_FZkor"
        Me.CheckBox_FZkor.Size = New System.Drawing.Size(57, 17)
        Me.CheckBox_FZkor.TabIndex = 111
        Me.CheckBox_FZkor.Text = "FZ kor"
        Me.CheckBox_FZkor.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.RadioButton_VAT)
        Me.GroupBox1.Controls.Add(Me.RadioButton_Lista)
        Me.GroupBox1.Controls.Add(Me.CheckBox_rVAT)
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.DateTimePicker2)
        Me.GroupBox1.Controls.Add(Me.DateTimePicker1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(906, 187)
        Me.GroupBox1.TabIndex = 112
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Parametry eksportu"
        '
        'CheckBox_rVAT
        '
        Me.CheckBox_rVAT.AutoSize = True
        Me.CheckBox_rVAT.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox_rVAT.Checked = True
        Me.CheckBox_rVAT.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_rVAT.Location = New System.Drawing.Point(359, 17)
        Me.CheckBox_rVAT.Name = "CheckBox_rVAT"
        Me.CheckBox_rVAT.Size = New System.Drawing.Size(98, 30)
        Me.CheckBox_rVAT.TabIndex = 112
        Me.CheckBox_rVAT.Text = "Tylko wysłane " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "do rejstru VAT"
        Me.CheckBox_rVAT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBox_rVAT.UseVisualStyleBackColor = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.ComboBox_Magazyny)
        Me.GroupBox4.Controls.Add(Me.RadioButton_Magazyn_ALL)
        Me.GroupBox4.Controls.Add(Me.RadioButton_Magazyn)
        Me.GroupBox4.Location = New System.Drawing.Point(9, 48)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(448, 52)
        Me.GroupBox4.TabIndex = 120
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Który magazyn"
        '
        'ComboBox_Magazyny
        '
        Me.ComboBox_Magazyny.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Magazyny.FormattingEnabled = True
        Me.ComboBox_Magazyny.Location = New System.Drawing.Point(36, 21)
        Me.ComboBox_Magazyny.Name = "ComboBox_Magazyny"
        Me.ComboBox_Magazyny.Size = New System.Drawing.Size(223, 21)
        Me.ComboBox_Magazyny.TabIndex = 116
        '
        'RadioButton_Magazyn_ALL
        '
        Me.RadioButton_Magazyn_ALL.AutoSize = True
        Me.RadioButton_Magazyn_ALL.Checked = True
        Me.RadioButton_Magazyn_ALL.Location = New System.Drawing.Point(288, 23)
        Me.RadioButton_Magazyn_ALL.Name = "RadioButton_Magazyn_ALL"
        Me.RadioButton_Magazyn_ALL.Size = New System.Drawing.Size(123, 17)
        Me.RadioButton_Magazyn_ALL.TabIndex = 115
        Me.RadioButton_Magazyn_ALL.TabStop = True
        Me.RadioButton_Magazyn_ALL.Text = "Wszystkie magazyny"
        Me.RadioButton_Magazyn_ALL.UseVisualStyleBackColor = True
        '
        'RadioButton_Magazyn
        '
        Me.RadioButton_Magazyn.AutoSize = True
        Me.RadioButton_Magazyn.Location = New System.Drawing.Point(16, 25)
        Me.RadioButton_Magazyn.Name = "RadioButton_Magazyn"
        Me.RadioButton_Magazyn.Size = New System.Drawing.Size(14, 13)
        Me.RadioButton_Magazyn.TabIndex = 114
        Me.RadioButton_Magazyn.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(220, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(22, 13)
        Me.Label2.TabIndex = 118
        Me.Label2.Text = "do:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(112, 13)
        Me.Label1.TabIndex = 117
        Me.Label1.Text = "Data dokumentów od:"
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.RadioButton_Check)
        Me.GroupBox3.Controls.Add(Me.RadioButton_ALL)
        Me.GroupBox3.Controls.Add(Me.RadioButton_NEW)
        Me.GroupBox3.Location = New System.Drawing.Point(744, 12)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(156, 169)
        Me.GroupBox3.TabIndex = 116
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Rodzaj eksportu"
        '
        'RadioButton_Check
        '
        Me.RadioButton_Check.AutoSize = True
        Me.RadioButton_Check.Location = New System.Drawing.Point(17, 80)
        Me.RadioButton_Check.Name = "RadioButton_Check"
        Me.RadioButton_Check.Size = New System.Drawing.Size(129, 30)
        Me.RadioButton_Check.TabIndex = 115
        Me.RadioButton_Check.Text = "Eksportuj zaznaczone" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(w tym już wysłane)"
        Me.RadioButton_Check.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioButton_Check.UseVisualStyleBackColor = True
        '
        'RadioButton_ALL
        '
        Me.RadioButton_ALL.AutoSize = True
        Me.RadioButton_ALL.Location = New System.Drawing.Point(17, 57)
        Me.RadioButton_ALL.Name = "RadioButton_ALL"
        Me.RadioButton_ALL.Size = New System.Drawing.Size(117, 17)
        Me.RadioButton_ALL.TabIndex = 114
        Me.RadioButton_ALL.Text = "Eksportuj wszystkie"
        Me.RadioButton_ALL.UseVisualStyleBackColor = True
        '
        'RadioButton_NEW
        '
        Me.RadioButton_NEW.AutoSize = True
        Me.RadioButton_NEW.Checked = True
        Me.RadioButton_NEW.Location = New System.Drawing.Point(17, 34)
        Me.RadioButton_NEW.Name = "RadioButton_NEW"
        Me.RadioButton_NEW.Size = New System.Drawing.Size(123, 17)
        Me.RadioButton_NEW.TabIndex = 113
        Me.RadioButton_NEW.TabStop = True
        Me.RadioButton_NEW.Text = "Eksportuj tylko nowe"
        Me.RadioButton_NEW.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.CheckBox_VATZ)
        Me.GroupBox2.Controls.Add(Me.CheckBox_VATS)
        Me.GroupBox2.Controls.Add(Me.CheckBox_FZkor)
        Me.GroupBox2.Controls.Add(Me.CheckBox_FZ)
        Me.GroupBox2.Controls.Add(Me.CheckBox_PAkor)
        Me.GroupBox2.Controls.Add(Me.CheckBox_PA)
        Me.GroupBox2.Controls.Add(Me.CheckBox_FSkor)
        Me.GroupBox2.Controls.Add(Me.CheckBox_FS)
        Me.GroupBox2.Location = New System.Drawing.Point(9, 104)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(448, 77)
        Me.GroupBox2.TabIndex = 112
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Co eksportować"
        '
        'GroupBox5
        '
        Me.GroupBox5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox5.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox5.Controls.Add(Me.DGV_Dok)
        Me.GroupBox5.Location = New System.Drawing.Point(12, 271)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(906, 177)
        Me.GroupBox5.TabIndex = 113
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Dokumenty"
        '
        'Button_Zapisz
        '
        Me.Button_Zapisz.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Zapisz.BackgroundImage = CType(resources.GetObject("Button_Zapisz.BackgroundImage"), System.Drawing.Image)
        Me.Button_Zapisz.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Zapisz.Enabled = False
        Me.Button_Zapisz.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.Button_Zapisz.Image = CType(resources.GetObject("Button_Zapisz.Image"), System.Drawing.Image)
        Me.Button_Zapisz.Location = New System.Drawing.Point(12, 454)
        Me.Button_Zapisz.Name = "Button_Zapisz"
        Me.Button_Zapisz.Size = New System.Drawing.Size(906, 60)
        Me.Button_Zapisz.TabIndex = 114
        Me.Button_Zapisz.Text = "Rozpocznij eksport do pliku JPK(3)"
        Me.Button_Zapisz.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Zapisz.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Zapisz.UseVisualStyleBackColor = True
        '
        'RadioButton_Lista
        '
        Me.RadioButton_Lista.AutoSize = True
        Me.RadioButton_Lista.Checked = True
        Me.RadioButton_Lista.Location = New System.Drawing.Point(118, 103)
        Me.RadioButton_Lista.Name = "RadioButton_Lista"
        Me.RadioButton_Lista.Size = New System.Drawing.Size(114, 17)
        Me.RadioButton_Lista.TabIndex = 112
        Me.RadioButton_Lista.TabStop = True
        Me.RadioButton_Lista.Text = "z listy dokumentów"
        Me.RadioButton_Lista.UseVisualStyleBackColor = True
        '
        'RadioButton_VAT
        '
        Me.RadioButton_VAT.AutoSize = True
        Me.RadioButton_VAT.Location = New System.Drawing.Point(341, 103)
        Me.RadioButton_VAT.Name = "RadioButton_VAT"
        Me.RadioButton_VAT.Size = New System.Drawing.Size(91, 17)
        Me.RadioButton_VAT.TabIndex = 121
        Me.RadioButton_VAT.Text = "z rejestru VAT"
        Me.RadioButton_VAT.UseVisualStyleBackColor = True
        '
        'CheckBox_VATS
        '
        Me.CheckBox_VATS.AutoSize = True
        Me.CheckBox_VATS.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox_VATS.Checked = True
        Me.CheckBox_VATS.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_VATS.Enabled = False
        Me.CheckBox_VATS.Location = New System.Drawing.Point(350, 21)
        Me.CheckBox_VATS.Name = "CheckBox_VATS"
        Me.CheckBox_VATS.Size = New System.Drawing.Size(70, 17)
        Me.CheckBox_VATS.TabIndex = 112
        Me.CheckBox_VATS.Text = "Sprzedaż"
        Me.CheckBox_VATS.UseVisualStyleBackColor = False
        '
        'CheckBox_VATZ
        '
        Me.CheckBox_VATZ.AutoSize = True
        Me.CheckBox_VATZ.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox_VATZ.Checked = True
        Me.CheckBox_VATZ.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_VATZ.Enabled = False
        Me.CheckBox_VATZ.Location = New System.Drawing.Point(350, 44)
        Me.CheckBox_VATZ.Name = "CheckBox_VATZ"
        Me.CheckBox_VATZ.Size = New System.Drawing.Size(57, 17)
        Me.CheckBox_VATZ.TabIndex = 113
        Me.CheckBox_VATZ.Text = "Zakup"
        Me.CheckBox_VATZ.UseVisualStyleBackColor = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(930, 546)
        Me.Controls.Add(Me.Button_Wczytaj)
        Me.Controls.Add(Me.Button_Zapisz)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(664, 573)
        Me.Name = "Form1"
        Me.Text = "JK_OPT2JPK3"
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.Controls.SetChildIndex(Me.GroupBox5, 0)
        Me.Controls.SetChildIndex(Me.Button_Zapisz, 0)
        Me.Controls.SetChildIndex(Me.Button_Wczytaj, 0)
        CType(Me.DGV_Dok, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents Button_Wczytaj As System.Windows.Forms.Button
    Friend WithEvents DGV_Dok As System.Windows.Forms.DataGridView
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents CheckBox_FS As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_FSkor As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_PA As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_PAkor As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_FZ As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_FZkor As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox_Magazyny As System.Windows.Forms.ComboBox
    Friend WithEvents RadioButton_Magazyn_ALL As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_Magazyn As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton_Check As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_ALL As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_NEW As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Public WithEvents Button_Zapisz As System.Windows.Forms.Button
    Friend WithEvents CheckBox_rVAT As System.Windows.Forms.CheckBox
    Friend WithEvents DGV_Dok_wyslij As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DGV_Dok_Eksport As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DGV_Dok_ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Dok_NumerPelny As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Dok_DataDok As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Dok_Kontrahent As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Dok_Magazyn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Dok_Netto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Dok_VAT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Dok_Brutto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Dok_Waluta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Dok_fpl As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FolderBrowserDialog1 As FolderBrowserDialog
    Friend WithEvents RadioButton_VAT As RadioButton
    Friend WithEvents RadioButton_Lista As RadioButton
    Friend WithEvents CheckBox_VATZ As CheckBox
    Friend WithEvents CheckBox_VATS As CheckBox
End Class
