<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form_Eksport_Seltero
    Inherits JK_Bibliotekax_4.Form_Pusta

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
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
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Eksport_Seltero))
        Me.DGV_ZD = New System.Windows.Forms.DataGridView()
        Me.DGV_DOK_ZD_check = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DGV_DOK_ZD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_DOK_ZD_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_DOK_ZD_DATA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_DOK_ZD_NR_Eksport_Seltero = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_DOK_ZD_WARTOSC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_WZ = New System.Windows.Forms.DataGridView()
        Me.DGV_DOK_WZ_check = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DGV_DOK_WZ_BUFOR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_DOK_WZ_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_DOK_WZ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_DOK_WZ_DATA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_DOK_WZ_NR_Eksport_Seltero = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_DOK_WZ_WARTOSC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TextBox_Numer_Wniosku_Eksport_Seltero = New System.Windows.Forms.TextBox()
        Me.Button_Przypisz_Nr = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button_Usun_Nr = New System.Windows.Forms.Button()
        Me.Button_Generuj_WZ = New System.Windows.Forms.Button()
        Me.Button_Drukuj = New System.Windows.Forms.Button()
        Me.Button_Generuj_Eksport_Seltero = New System.Windows.Forms.Button()
        Me.CheckBox_Bez_Numeru = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Button_Odswiez = New System.Windows.Forms.Button()
        Me.CheckBox_Wskazany_Numer = New System.Windows.Forms.CheckBox()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.CheckBox_Generuj_Jeden_Plik = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Genruj_TR = New System.Windows.Forms.CheckBox()
        CType(Me.DGV_ZD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGV_WZ, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        '_Form_Opcje
        '
        Me._Form_Opcje.Location = New System.Drawing.Point(66, 66)
        '
        'DGV_ZD
        '
        Me.DGV_ZD.AccessibleName = ""
        Me.DGV_ZD.AllowUserToAddRows = False
        Me.DGV_ZD.AllowUserToDeleteRows = False
        Me.DGV_ZD.AllowUserToResizeRows = False
        Me.DGV_ZD.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.DGV_ZD.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DGV_ZD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DGV_ZD.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.Orange
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_ZD.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DGV_ZD.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_ZD.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGV_DOK_ZD_check, Me.DGV_DOK_ZD, Me.DGV_DOK_ZD_ID, Me.DGV_DOK_ZD_DATA, Me.DGV_DOK_ZD_NR_Eksport_Seltero, Me.DGV_DOK_ZD_WARTOSC})
        Me.DGV_ZD.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DGV_ZD.EnableHeadersVisualStyles = False
        Me.DGV_ZD.GridColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DGV_ZD.Location = New System.Drawing.Point(6, 19)
        Me.DGV_ZD.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.DGV_ZD.MultiSelect = False
        Me.DGV_ZD.Name = "DGV_ZD"
        Me.DGV_ZD.ReadOnly = True
        Me.DGV_ZD.RowHeadersVisible = False
        Me.DGV_ZD.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        Me.DGV_ZD.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.DGV_ZD.RowTemplate.Height = 18
        Me.DGV_ZD.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV_ZD.Size = New System.Drawing.Size(430, 330)
        Me.DGV_ZD.TabIndex = 82
        '
        'DGV_DOK_ZD_check
        '
        Me.DGV_DOK_ZD_check.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DGV_DOK_ZD_check.HeaderText = ""
        Me.DGV_DOK_ZD_check.Name = "DGV_DOK_ZD_check"
        Me.DGV_DOK_ZD_check.ReadOnly = True
        Me.DGV_DOK_ZD_check.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_DOK_ZD_check.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DGV_DOK_ZD_check.Width = 18
        '
        'DGV_DOK_ZD
        '
        Me.DGV_DOK_ZD.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DGV_DOK_ZD.DataPropertyName = "TrN_Numerpelny"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_DOK_ZD.DefaultCellStyle = DataGridViewCellStyle3
        Me.DGV_DOK_ZD.HeaderText = "Dokument ZD"
        Me.DGV_DOK_ZD.Name = "DGV_DOK_ZD"
        Me.DGV_DOK_ZD.ReadOnly = True
        '
        'DGV_DOK_ZD_ID
        '
        Me.DGV_DOK_ZD_ID.DataPropertyName = "TrN_TrNID"
        Me.DGV_DOK_ZD_ID.HeaderText = "ID"
        Me.DGV_DOK_ZD_ID.Name = "DGV_DOK_ZD_ID"
        Me.DGV_DOK_ZD_ID.ReadOnly = True
        Me.DGV_DOK_ZD_ID.Visible = False
        '
        'DGV_DOK_ZD_DATA
        '
        Me.DGV_DOK_ZD_DATA.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DGV_DOK_ZD_DATA.DataPropertyName = "Data"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.Format = "d"
        DataGridViewCellStyle4.NullValue = Nothing
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_DOK_ZD_DATA.DefaultCellStyle = DataGridViewCellStyle4
        Me.DGV_DOK_ZD_DATA.HeaderText = "Data"
        Me.DGV_DOK_ZD_DATA.Name = "DGV_DOK_ZD_DATA"
        Me.DGV_DOK_ZD_DATA.ReadOnly = True
        Me.DGV_DOK_ZD_DATA.Width = 58
        '
        'DGV_DOK_ZD_NR_Eksport_Seltero
        '
        Me.DGV_DOK_ZD_NR_Eksport_Seltero.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DGV_DOK_ZD_NR_Eksport_Seltero.DataPropertyName = "DAt_WartoscTxt"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_DOK_ZD_NR_Eksport_Seltero.DefaultCellStyle = DataGridViewCellStyle5
        Me.DGV_DOK_ZD_NR_Eksport_Seltero.HeaderText = "Nr wniosku Huzara"
        Me.DGV_DOK_ZD_NR_Eksport_Seltero.Name = "DGV_DOK_ZD_NR_Eksport_Seltero"
        Me.DGV_DOK_ZD_NR_Eksport_Seltero.ReadOnly = True
        Me.DGV_DOK_ZD_NR_Eksport_Seltero.Width = 126
        '
        'DGV_DOK_ZD_WARTOSC
        '
        Me.DGV_DOK_ZD_WARTOSC.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DGV_DOK_ZD_WARTOSC.DataPropertyName = "TrN_RazemNetto"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N2"
        DataGridViewCellStyle6.NullValue = "0,00"
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_DOK_ZD_WARTOSC.DefaultCellStyle = DataGridViewCellStyle6
        Me.DGV_DOK_ZD_WARTOSC.HeaderText = "Wartość"
        Me.DGV_DOK_ZD_WARTOSC.Name = "DGV_DOK_ZD_WARTOSC"
        Me.DGV_DOK_ZD_WARTOSC.ReadOnly = True
        Me.DGV_DOK_ZD_WARTOSC.Width = 78
        '
        'DGV_WZ
        '
        Me.DGV_WZ.AccessibleName = ""
        Me.DGV_WZ.AllowUserToAddRows = False
        Me.DGV_WZ.AllowUserToDeleteRows = False
        Me.DGV_WZ.AllowUserToResizeRows = False
        Me.DGV_WZ.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.DGV_WZ.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DGV_WZ.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DGV_WZ.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.Orange
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_WZ.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.DGV_WZ.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_WZ.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGV_DOK_WZ_check, Me.DGV_DOK_WZ_BUFOR, Me.DGV_DOK_WZ_ID, Me.DGV_DOK_WZ, Me.DGV_DOK_WZ_DATA, Me.DGV_DOK_WZ_NR_Eksport_Seltero, Me.DGV_DOK_WZ_WARTOSC})
        Me.DGV_WZ.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DGV_WZ.EnableHeadersVisualStyles = False
        Me.DGV_WZ.GridColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DGV_WZ.Location = New System.Drawing.Point(9, 19)
        Me.DGV_WZ.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.DGV_WZ.MultiSelect = False
        Me.DGV_WZ.Name = "DGV_WZ"
        Me.DGV_WZ.ReadOnly = True
        Me.DGV_WZ.RowHeadersVisible = False
        Me.DGV_WZ.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.Color.Black
        Me.DGV_WZ.RowsDefaultCellStyle = DataGridViewCellStyle8
        Me.DGV_WZ.RowTemplate.Height = 18
        Me.DGV_WZ.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV_WZ.Size = New System.Drawing.Size(471, 330)
        Me.DGV_WZ.TabIndex = 83
        '
        'DGV_DOK_WZ_check
        '
        Me.DGV_DOK_WZ_check.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DGV_DOK_WZ_check.HeaderText = ""
        Me.DGV_DOK_WZ_check.Name = "DGV_DOK_WZ_check"
        Me.DGV_DOK_WZ_check.ReadOnly = True
        Me.DGV_DOK_WZ_check.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_DOK_WZ_check.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DGV_DOK_WZ_check.Width = 18
        '
        'DGV_DOK_WZ_BUFOR
        '
        Me.DGV_DOK_WZ_BUFOR.DataPropertyName = "TrN_Bufor"
        DataGridViewCellStyle9.Format = "N0"
        DataGridViewCellStyle9.NullValue = Nothing
        Me.DGV_DOK_WZ_BUFOR.DefaultCellStyle = DataGridViewCellStyle9
        Me.DGV_DOK_WZ_BUFOR.HeaderText = "Bufor"
        Me.DGV_DOK_WZ_BUFOR.Name = "DGV_DOK_WZ_BUFOR"
        Me.DGV_DOK_WZ_BUFOR.ReadOnly = True
        Me.DGV_DOK_WZ_BUFOR.Visible = False
        '
        'DGV_DOK_WZ_ID
        '
        Me.DGV_DOK_WZ_ID.DataPropertyName = "TrN_TrNID"
        Me.DGV_DOK_WZ_ID.HeaderText = "ID"
        Me.DGV_DOK_WZ_ID.Name = "DGV_DOK_WZ_ID"
        Me.DGV_DOK_WZ_ID.ReadOnly = True
        Me.DGV_DOK_WZ_ID.Visible = False
        '
        'DGV_DOK_WZ
        '
        Me.DGV_DOK_WZ.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DGV_DOK_WZ.DataPropertyName = "TrN_Numerpelny"
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_DOK_WZ.DefaultCellStyle = DataGridViewCellStyle10
        Me.DGV_DOK_WZ.HeaderText = "Dokument WZ"
        Me.DGV_DOK_WZ.Name = "DGV_DOK_WZ"
        Me.DGV_DOK_WZ.ReadOnly = True
        '
        'DGV_DOK_WZ_DATA
        '
        Me.DGV_DOK_WZ_DATA.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DGV_DOK_WZ_DATA.DataPropertyName = "Data"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_DOK_WZ_DATA.DefaultCellStyle = DataGridViewCellStyle11
        Me.DGV_DOK_WZ_DATA.HeaderText = "Data"
        Me.DGV_DOK_WZ_DATA.Name = "DGV_DOK_WZ_DATA"
        Me.DGV_DOK_WZ_DATA.ReadOnly = True
        Me.DGV_DOK_WZ_DATA.Width = 58
        '
        'DGV_DOK_WZ_NR_Eksport_Seltero
        '
        Me.DGV_DOK_WZ_NR_Eksport_Seltero.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DGV_DOK_WZ_NR_Eksport_Seltero.DataPropertyName = "DAt_WartoscTxt"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_DOK_WZ_NR_Eksport_Seltero.DefaultCellStyle = DataGridViewCellStyle12
        Me.DGV_DOK_WZ_NR_Eksport_Seltero.HeaderText = "Nr wniosku Huzara"
        Me.DGV_DOK_WZ_NR_Eksport_Seltero.Name = "DGV_DOK_WZ_NR_Eksport_Seltero"
        Me.DGV_DOK_WZ_NR_Eksport_Seltero.ReadOnly = True
        Me.DGV_DOK_WZ_NR_Eksport_Seltero.Width = 126
        '
        'DGV_DOK_WZ_WARTOSC
        '
        Me.DGV_DOK_WZ_WARTOSC.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DGV_DOK_WZ_WARTOSC.DataPropertyName = "Tre_WartoscZakupu"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Format = "N2"
        DataGridViewCellStyle13.NullValue = "0,00"
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_DOK_WZ_WARTOSC.DefaultCellStyle = DataGridViewCellStyle13
        Me.DGV_DOK_WZ_WARTOSC.HeaderText = "Wartość"
        Me.DGV_DOK_WZ_WARTOSC.Name = "DGV_DOK_WZ_WARTOSC"
        Me.DGV_DOK_WZ_WARTOSC.ReadOnly = True
        Me.DGV_DOK_WZ_WARTOSC.Width = 78
        '
        'TextBox_Numer_Wniosku_Eksport_Seltero
        '
        Me.TextBox_Numer_Wniosku_Eksport_Seltero.Location = New System.Drawing.Point(6, 15)
        Me.TextBox_Numer_Wniosku_Eksport_Seltero.Name = "TextBox_Numer_Wniosku_Eksport_Seltero"
        Me.TextBox_Numer_Wniosku_Eksport_Seltero.Size = New System.Drawing.Size(169, 20)
        Me.TextBox_Numer_Wniosku_Eksport_Seltero.TabIndex = 91
        '
        'Button_Przypisz_Nr
        '
        Me.Button_Przypisz_Nr.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Przypisz_Nr.BackgroundImage = CType(resources.GetObject("Button_Przypisz_Nr.BackgroundImage"), System.Drawing.Image)
        Me.Button_Przypisz_Nr.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Przypisz_Nr.Enabled = False
        Me.Button_Przypisz_Nr.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.Button_Przypisz_Nr.Image = CType(resources.GetObject("Button_Przypisz_Nr.Image"), System.Drawing.Image)
        Me.Button_Przypisz_Nr.Location = New System.Drawing.Point(459, 107)
        Me.Button_Przypisz_Nr.Name = "Button_Przypisz_Nr"
        Me.Button_Przypisz_Nr.Size = New System.Drawing.Size(58, 114)
        Me.Button_Przypisz_Nr.TabIndex = 94
        Me.Button_Przypisz_Nr.Text = "Przypisz nr wniosku"
        Me.Button_Przypisz_Nr.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Button_Przypisz_Nr.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.DGV_ZD)
        Me.GroupBox1.Controls.Add(Me.Button6)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 88)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(444, 383)
        Me.GroupBox1.TabIndex = 99
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Dokumenty ZD krajowe"
        '
        'Button6
        '
        Me.Button6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button6.BackgroundImage = CType(resources.GetObject("Button6.BackgroundImage"), System.Drawing.Image)
        Me.Button6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button6.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.Button6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button6.Location = New System.Drawing.Point(155, 355)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(132, 22)
        Me.Button6.TabIndex = 106
        Me.Button6.Text = "Odwróć zaznaczenie"
        Me.Button6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button3.BackgroundImage = CType(resources.GetObject("Button3.BackgroundImage"), System.Drawing.Image)
        Me.Button3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button3.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button3.Location = New System.Drawing.Point(6, 355)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(132, 22)
        Me.Button3.TabIndex = 103
        Me.Button3.Text = "Zaznacz wszystko"
        Me.Button3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button2.BackgroundImage = CType(resources.GetObject("Button2.BackgroundImage"), System.Drawing.Image)
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.Location = New System.Drawing.Point(304, 355)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(132, 22)
        Me.Button2.TabIndex = 102
        Me.Button2.Text = "Odznacz wszystko"
        Me.Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button2.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.DGV_WZ)
        Me.GroupBox2.Controls.Add(Me.Button7)
        Me.GroupBox2.Controls.Add(Me.Button4)
        Me.GroupBox2.Controls.Add(Me.Button5)
        Me.GroupBox2.Location = New System.Drawing.Point(522, 88)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(488, 383)
        Me.GroupBox2.TabIndex = 100
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Dokumenty WZ sc"
        '
        'Button7
        '
        Me.Button7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button7.BackgroundImage = CType(resources.GetObject("Button7.BackgroundImage"), System.Drawing.Image)
        Me.Button7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button7.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.Button7.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button7.Location = New System.Drawing.Point(177, 355)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(132, 22)
        Me.Button7.TabIndex = 107
        Me.Button7.Text = "Odwróć zaznaczenie"
        Me.Button7.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button4.BackgroundImage = CType(resources.GetObject("Button4.BackgroundImage"), System.Drawing.Image)
        Me.Button4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button4.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.Button4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button4.Location = New System.Drawing.Point(9, 355)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(132, 22)
        Me.Button4.TabIndex = 105
        Me.Button4.Text = "Zaznacz wszystko"
        Me.Button4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button5.BackgroundImage = CType(resources.GetObject("Button5.BackgroundImage"), System.Drawing.Image)
        Me.Button5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button5.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.Button5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button5.Location = New System.Drawing.Point(348, 355)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(132, 22)
        Me.Button5.TabIndex = 104
        Me.Button5.Text = "Odznacz wszystko"
        Me.Button5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button_Usun_Nr
        '
        Me.Button_Usun_Nr.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Usun_Nr.BackgroundImage = CType(resources.GetObject("Button_Usun_Nr.BackgroundImage"), System.Drawing.Image)
        Me.Button_Usun_Nr.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Usun_Nr.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.Button_Usun_Nr.Image = CType(resources.GetObject("Button_Usun_Nr.Image"), System.Drawing.Image)
        Me.Button_Usun_Nr.Location = New System.Drawing.Point(460, 347)
        Me.Button_Usun_Nr.Name = "Button_Usun_Nr"
        Me.Button_Usun_Nr.Size = New System.Drawing.Size(58, 114)
        Me.Button_Usun_Nr.TabIndex = 101
        Me.Button_Usun_Nr.Text = "Usuń numer"
        Me.Button_Usun_Nr.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Button_Usun_Nr.UseVisualStyleBackColor = True
        '
        'Button_Generuj_WZ
        '
        Me.Button_Generuj_WZ.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Generuj_WZ.BackgroundImage = CType(resources.GetObject("Button_Generuj_WZ.BackgroundImage"), System.Drawing.Image)
        Me.Button_Generuj_WZ.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Generuj_WZ.Enabled = False
        Me.Button_Generuj_WZ.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.Button_Generuj_WZ.Image = My.Resources.Resources.WZ_do
        Me.Button_Generuj_WZ.Location = New System.Drawing.Point(459, 227)
        Me.Button_Generuj_WZ.Name = "Button_Generuj_WZ"
        Me.Button_Generuj_WZ.Size = New System.Drawing.Size(58, 114)
        Me.Button_Generuj_WZ.TabIndex = 108
        Me.Button_Generuj_WZ.Text = "Generuj WZ"
        Me.Button_Generuj_WZ.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Button_Generuj_WZ.UseVisualStyleBackColor = True
        '
        'Button_Drukuj
        '
        Me.Button_Drukuj.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Drukuj.BackgroundImage = CType(resources.GetObject("Button_Drukuj.BackgroundImage"), System.Drawing.Image)
        Me.Button_Drukuj.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Drukuj.Enabled = False
        Me.Button_Drukuj.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.Button_Drukuj.Image = CType(resources.GetObject("Button_Drukuj.Image"), System.Drawing.Image)
        Me.Button_Drukuj.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button_Drukuj.Location = New System.Drawing.Point(531, 42)
        Me.Button_Drukuj.Name = "Button_Drukuj"
        Me.Button_Drukuj.Size = New System.Drawing.Size(125, 40)
        Me.Button_Drukuj.TabIndex = 109
        Me.Button_Drukuj.Text = "Drukuj wniosek do Huzara"
        Me.Button_Drukuj.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Drukuj.UseVisualStyleBackColor = True
        Me.Button_Drukuj.Visible = False
        '
        'Button_Generuj_Eksport_Seltero
        '
        Me.Button_Generuj_Eksport_Seltero.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Generuj_Eksport_Seltero.BackgroundImage = CType(resources.GetObject("Button_Generuj_Eksport_Seltero.BackgroundImage"), System.Drawing.Image)
        Me.Button_Generuj_Eksport_Seltero.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Generuj_Eksport_Seltero.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.Button_Generuj_Eksport_Seltero.Image = CType(resources.GetObject("Button_Generuj_Eksport_Seltero.Image"), System.Drawing.Image)
        Me.Button_Generuj_Eksport_Seltero.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button_Generuj_Eksport_Seltero.Location = New System.Drawing.Point(833, 42)
        Me.Button_Generuj_Eksport_Seltero.Name = "Button_Generuj_Eksport_Seltero"
        Me.Button_Generuj_Eksport_Seltero.Size = New System.Drawing.Size(169, 40)
        Me.Button_Generuj_Eksport_Seltero.TabIndex = 110
        Me.Button_Generuj_Eksport_Seltero.Text = "Generuj plik do Huzara"
        Me.Button_Generuj_Eksport_Seltero.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Generuj_Eksport_Seltero.UseVisualStyleBackColor = True
        '
        'CheckBox_Bez_Numeru
        '
        Me.CheckBox_Bez_Numeru.AutoSize = True
        Me.CheckBox_Bez_Numeru.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox_Bez_Numeru.Checked = True
        Me.CheckBox_Bez_Numeru.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Bez_Numeru.Location = New System.Drawing.Point(229, 72)
        Me.CheckBox_Bez_Numeru.Name = "CheckBox_Bez_Numeru"
        Me.CheckBox_Bez_Numeru.Size = New System.Drawing.Size(195, 17)
        Me.CheckBox_Bez_Numeru.TabIndex = 111
        Me.CheckBox_Bez_Numeru.Text = "Pokaż pozycje bez numeru wniosku"
        Me.CheckBox_Bez_Numeru.UseVisualStyleBackColor = False
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.Button_Odswiez)
        Me.GroupBox3.Controls.Add(Me.TextBox_Numer_Wniosku_Eksport_Seltero)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 43)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(203, 39)
        Me.GroupBox3.TabIndex = 112
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Nr wniosku do Huzara"
        '
        'Button_Odswiez
        '
        Me.Button_Odswiez.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Odswiez.BackgroundImage = CType(resources.GetObject("Button_Odswiez.BackgroundImage"), System.Drawing.Image)
        Me.Button_Odswiez.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Odswiez.Image = CType(resources.GetObject("Button_Odswiez.Image"), System.Drawing.Image)
        Me.Button_Odswiez.Location = New System.Drawing.Point(176, 13)
        Me.Button_Odswiez.Margin = New System.Windows.Forms.Padding(1)
        Me.Button_Odswiez.Name = "Button_Odswiez"
        Me.Button_Odswiez.Padding = New System.Windows.Forms.Padding(2)
        Me.Button_Odswiez.Size = New System.Drawing.Size(23, 23)
        Me.Button_Odswiez.TabIndex = 92
        Me.Button_Odswiez.Tag = "1"
        Me.Button_Odswiez.UseVisualStyleBackColor = True
        '
        'CheckBox_Wskazany_Numer
        '
        Me.CheckBox_Wskazany_Numer.AutoSize = True
        Me.CheckBox_Wskazany_Numer.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox_Wskazany_Numer.Location = New System.Drawing.Point(229, 49)
        Me.CheckBox_Wskazany_Numer.Name = "CheckBox_Wskazany_Numer"
        Me.CheckBox_Wskazany_Numer.Size = New System.Drawing.Size(205, 17)
        Me.CheckBox_Wskazany_Numer.TabIndex = 113
        Me.CheckBox_Wskazany_Numer.Text = "Pokaż tylko wskazany numer wniosku"
        Me.CheckBox_Wskazany_Numer.UseVisualStyleBackColor = False
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.FileName = "*.csv"
        Me.SaveFileDialog1.Filter = "Plik tekstowy rozdzielony ; (csv)|*.csv"
        '
        'CheckBox_Generuj_Jeden_Plik
        '
        Me.CheckBox_Generuj_Jeden_Plik.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox_Generuj_Jeden_Plik.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox_Generuj_Jeden_Plik.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox_Generuj_Jeden_Plik.Checked = True
        Me.CheckBox_Generuj_Jeden_Plik.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Generuj_Jeden_Plik.Location = New System.Drawing.Point(748, 43)
        Me.CheckBox_Generuj_Jeden_Plik.Name = "CheckBox_Generuj_Jeden_Plik"
        Me.CheckBox_Generuj_Jeden_Plik.Size = New System.Drawing.Size(79, 43)
        Me.CheckBox_Generuj_Jeden_Plik.TabIndex = 114
        Me.CheckBox_Generuj_Jeden_Plik.Text = "Generuj pojedyńczy plik *.csv"
        Me.CheckBox_Generuj_Jeden_Plik.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox_Generuj_Jeden_Plik.UseVisualStyleBackColor = False
        '
        'CheckBox_Genruj_TR
        '
        Me.CheckBox_Genruj_TR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox_Genruj_TR.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox_Genruj_TR.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox_Genruj_TR.Location = New System.Drawing.Point(663, 43)
        Me.CheckBox_Genruj_TR.Name = "CheckBox_Genruj_TR"
        Me.CheckBox_Genruj_TR.Size = New System.Drawing.Size(79, 43)
        Me.CheckBox_Genruj_TR.TabIndex = 115
        Me.CheckBox_Genruj_TR.Text = "Generuj osobny  plik dla TR"
        Me.CheckBox_Genruj_TR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox_Genruj_TR.UseVisualStyleBackColor = False
        '
        'Form_Eksport_Seltero
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(1022, 516)
        Me.Controls.Add(Me.CheckBox_Genruj_TR)
        Me.Controls.Add(Me.CheckBox_Generuj_Jeden_Plik)
        Me.Controls.Add(Me.CheckBox_Wskazany_Numer)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.CheckBox_Bez_Numeru)
        Me.Controls.Add(Me.Button_Generuj_Eksport_Seltero)
        Me.Controls.Add(Me.Button_Drukuj)
        Me.Controls.Add(Me.Button_Generuj_WZ)
        Me.Controls.Add(Me.Button_Usun_Nr)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button_Przypisz_Nr)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimumSize = New System.Drawing.Size(1022, 480)
        Me.Name = "Form_Eksport_Seltero"
        Me.Text = "Eksport_Seltero"
        Me.Controls.SetChildIndex(Me.Button_Przypisz_Nr, 0)
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.Controls.SetChildIndex(Me.GroupBox2, 0)
        Me.Controls.SetChildIndex(Me.Button_Usun_Nr, 0)
        Me.Controls.SetChildIndex(Me.Button_Generuj_WZ, 0)
        Me.Controls.SetChildIndex(Me.Button_Drukuj, 0)
        Me.Controls.SetChildIndex(Me.Button_Generuj_Eksport_Seltero, 0)
        Me.Controls.SetChildIndex(Me.CheckBox_Bez_Numeru, 0)
        Me.Controls.SetChildIndex(Me.GroupBox3, 0)
        Me.Controls.SetChildIndex(Me.CheckBox_Wskazany_Numer, 0)
        Me.Controls.SetChildIndex(Me.CheckBox_Generuj_Jeden_Plik, 0)
        Me.Controls.SetChildIndex(Me.CheckBox_Genruj_TR, 0)
        CType(Me.DGV_ZD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGV_WZ, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Public WithEvents DGV_ZD As DataGridView
    Public WithEvents DGV_WZ As System.Windows.Forms.DataGridView
    Friend WithEvents TextBox_Numer_Wniosku_Eksport_Seltero As System.Windows.Forms.TextBox
    Public WithEvents Button_Przypisz_Nr As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Public WithEvents Button_Usun_Nr As System.Windows.Forms.Button
    Public WithEvents Button2 As System.Windows.Forms.Button
    Public WithEvents Button3 As System.Windows.Forms.Button
    Public WithEvents Button4 As System.Windows.Forms.Button
    Public WithEvents Button5 As System.Windows.Forms.Button
    Public WithEvents Button6 As System.Windows.Forms.Button
    Public WithEvents Button7 As System.Windows.Forms.Button
    Public WithEvents Button_Generuj_WZ As System.Windows.Forms.Button
    Public WithEvents Button_Drukuj As System.Windows.Forms.Button
    Public WithEvents Button_Generuj_Eksport_Seltero As System.Windows.Forms.Button
    Friend WithEvents CheckBox_Bez_Numeru As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox_Wskazany_Numer As System.Windows.Forms.CheckBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Button_Odswiez As System.Windows.Forms.Button
    Friend WithEvents DGV_DOK_WZ_check As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DGV_DOK_WZ_BUFOR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_DOK_WZ_ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_DOK_WZ As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_DOK_WZ_DATA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_DOK_WZ_NR_Eksport_Seltero As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_DOK_WZ_WARTOSC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_DOK_ZD_check As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DGV_DOK_ZD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_DOK_ZD_ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_DOK_ZD_DATA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_DOK_ZD_NR_Eksport_Seltero As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_DOK_ZD_WARTOSC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CheckBox_Generuj_Jeden_Plik As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Genruj_TR As System.Windows.Forms.CheckBox

End Class
