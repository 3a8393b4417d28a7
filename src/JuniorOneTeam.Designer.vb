<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class JuniorOneTeam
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
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.class18pic = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.Cancelbtn = New System.Windows.Forms.Button()
        Me.Updatebtn = New System.Windows.Forms.Button()
        Me.class17pic = New System.Windows.Forms.PictureBox()
        Me.class16pic = New System.Windows.Forms.PictureBox()
        Me.class15pic = New System.Windows.Forms.PictureBox()
        Me.class14pic = New System.Windows.Forms.PictureBox()
        Me.class13pic = New System.Windows.Forms.PictureBox()
        Me.class12pic = New System.Windows.Forms.PictureBox()
        Me.class11pic = New System.Windows.Forms.PictureBox()
        Me.class10pic = New System.Windows.Forms.PictureBox()
        Me.class9pic = New System.Windows.Forms.PictureBox()
        Me.class8pic = New System.Windows.Forms.PictureBox()
        Me.class7pic = New System.Windows.Forms.PictureBox()
        Me.class6pic = New System.Windows.Forms.PictureBox()
        Me.class5pic = New System.Windows.Forms.PictureBox()
        Me.class4pic = New System.Windows.Forms.PictureBox()
        Me.class3pic = New System.Windows.Forms.PictureBox()
        Me.class2pic = New System.Windows.Forms.PictureBox()
        Me.class1pic = New System.Windows.Forms.PictureBox()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column13 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column14 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column15 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column16 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column17 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column18 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column19 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column22 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column20 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.SlotNumb = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Maxslots = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewButtonColumn2 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewButtonColumn3 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewButtonColumn4 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewButtonColumn5 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewButtonColumn6 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewButtonColumn7 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewButtonColumn8 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewButtonColumn1 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewButtonColumn10 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewButtonColumn11 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewButtonColumn12 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewButtonColumn13 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewButtonColumn14 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewButtonColumn15 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewButtonColumn16 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewButtonColumn17 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewButtonColumn18 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.slotsAvail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Partnerlst = New System.Windows.Forms.ListBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        CType(Me.class18pic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel4.SuspendLayout()
        CType(Me.class17pic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.class16pic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.class15pic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.class14pic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.class13pic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.class12pic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.class11pic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.class10pic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.class9pic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.class8pic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.class7pic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.class6pic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.class5pic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.class4pic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.class3pic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.class2pic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.class1pic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TextBox4
        '
        Me.TextBox4.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox4.Location = New System.Drawing.Point(41, 50)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(1064, 26)
        Me.TextBox4.TabIndex = 303
        Me.TextBox4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'class18pic
        '
        Me.class18pic.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.class18pic.Location = New System.Drawing.Point(872, 89)
        Me.class18pic.Name = "class18pic"
        Me.class18pic.Size = New System.Drawing.Size(26, 106)
        Me.class18pic.TabIndex = 344
        Me.class18pic.TabStop = False
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 107.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.Cancelbtn, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Updatebtn, 0, 0)
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(1009, 620)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(136, 31)
        Me.TableLayoutPanel4.TabIndex = 342
        '
        'Cancelbtn
        '
        Me.Cancelbtn.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancelbtn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancelbtn.Location = New System.Drawing.Point(71, 4)
        Me.Cancelbtn.Name = "Cancelbtn"
        Me.Cancelbtn.Size = New System.Drawing.Size(62, 23)
        Me.Cancelbtn.TabIndex = 2
        Me.Cancelbtn.Text = "Cancel"
        Me.Cancelbtn.Visible = False
        '
        'Updatebtn
        '
        Me.Updatebtn.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Updatebtn.Location = New System.Drawing.Point(5, 4)
        Me.Updatebtn.Name = "Updatebtn"
        Me.Updatebtn.Size = New System.Drawing.Size(57, 23)
        Me.Updatebtn.TabIndex = 0
        Me.Updatebtn.Text = "Update"
        '
        'class17pic
        '
        Me.class17pic.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.class17pic.Location = New System.Drawing.Point(835, 89)
        Me.class17pic.Name = "class17pic"
        Me.class17pic.Size = New System.Drawing.Size(26, 106)
        Me.class17pic.TabIndex = 321
        Me.class17pic.TabStop = False
        '
        'class16pic
        '
        Me.class16pic.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.class16pic.Location = New System.Drawing.Point(798, 89)
        Me.class16pic.Name = "class16pic"
        Me.class16pic.Size = New System.Drawing.Size(26, 106)
        Me.class16pic.TabIndex = 320
        Me.class16pic.TabStop = False
        '
        'class15pic
        '
        Me.class15pic.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.class15pic.Location = New System.Drawing.Point(761, 89)
        Me.class15pic.Name = "class15pic"
        Me.class15pic.Size = New System.Drawing.Size(26, 107)
        Me.class15pic.TabIndex = 319
        Me.class15pic.TabStop = False
        '
        'class14pic
        '
        Me.class14pic.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.class14pic.Location = New System.Drawing.Point(723, 89)
        Me.class14pic.Name = "class14pic"
        Me.class14pic.Size = New System.Drawing.Size(26, 107)
        Me.class14pic.TabIndex = 318
        Me.class14pic.TabStop = False
        '
        'class13pic
        '
        Me.class13pic.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.class13pic.Location = New System.Drawing.Point(686, 89)
        Me.class13pic.Name = "class13pic"
        Me.class13pic.Size = New System.Drawing.Size(26, 107)
        Me.class13pic.TabIndex = 317
        Me.class13pic.TabStop = False
        '
        'class12pic
        '
        Me.class12pic.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.class12pic.Location = New System.Drawing.Point(649, 89)
        Me.class12pic.Name = "class12pic"
        Me.class12pic.Size = New System.Drawing.Size(26, 106)
        Me.class12pic.TabIndex = 316
        Me.class12pic.TabStop = False
        '
        'class11pic
        '
        Me.class11pic.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.class11pic.Location = New System.Drawing.Point(612, 89)
        Me.class11pic.Name = "class11pic"
        Me.class11pic.Size = New System.Drawing.Size(26, 106)
        Me.class11pic.TabIndex = 315
        Me.class11pic.TabStop = False
        '
        'class10pic
        '
        Me.class10pic.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.class10pic.Location = New System.Drawing.Point(575, 89)
        Me.class10pic.Name = "class10pic"
        Me.class10pic.Size = New System.Drawing.Size(26, 106)
        Me.class10pic.TabIndex = 314
        Me.class10pic.TabStop = False
        '
        'class9pic
        '
        Me.class9pic.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.class9pic.Location = New System.Drawing.Point(538, 89)
        Me.class9pic.Name = "class9pic"
        Me.class9pic.Size = New System.Drawing.Size(26, 106)
        Me.class9pic.TabIndex = 313
        Me.class9pic.TabStop = False
        '
        'class8pic
        '
        Me.class8pic.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.class8pic.Location = New System.Drawing.Point(501, 89)
        Me.class8pic.Name = "class8pic"
        Me.class8pic.Size = New System.Drawing.Size(26, 106)
        Me.class8pic.TabIndex = 312
        Me.class8pic.TabStop = False
        '
        'class7pic
        '
        Me.class7pic.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.class7pic.Location = New System.Drawing.Point(464, 89)
        Me.class7pic.Name = "class7pic"
        Me.class7pic.Size = New System.Drawing.Size(26, 107)
        Me.class7pic.TabIndex = 311
        Me.class7pic.TabStop = False
        '
        'class6pic
        '
        Me.class6pic.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.class6pic.Location = New System.Drawing.Point(427, 89)
        Me.class6pic.Name = "class6pic"
        Me.class6pic.Size = New System.Drawing.Size(26, 106)
        Me.class6pic.TabIndex = 310
        Me.class6pic.TabStop = False
        '
        'class5pic
        '
        Me.class5pic.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.class5pic.Location = New System.Drawing.Point(390, 89)
        Me.class5pic.Name = "class5pic"
        Me.class5pic.Size = New System.Drawing.Size(26, 107)
        Me.class5pic.TabIndex = 309
        Me.class5pic.TabStop = False
        '
        'class4pic
        '
        Me.class4pic.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.class4pic.Location = New System.Drawing.Point(353, 89)
        Me.class4pic.Name = "class4pic"
        Me.class4pic.Size = New System.Drawing.Size(26, 107)
        Me.class4pic.TabIndex = 308
        Me.class4pic.TabStop = False
        '
        'class3pic
        '
        Me.class3pic.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.class3pic.Location = New System.Drawing.Point(316, 89)
        Me.class3pic.Name = "class3pic"
        Me.class3pic.Size = New System.Drawing.Size(26, 107)
        Me.class3pic.TabIndex = 307
        Me.class3pic.TabStop = False
        '
        'class2pic
        '
        Me.class2pic.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.class2pic.Location = New System.Drawing.Point(279, 89)
        Me.class2pic.Name = "class2pic"
        Me.class2pic.Size = New System.Drawing.Size(26, 106)
        Me.class2pic.TabIndex = 306
        Me.class2pic.TabStop = False
        '
        'class1pic
        '
        Me.class1pic.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.class1pic.Location = New System.Drawing.Point(242, 89)
        Me.class1pic.Name = "class1pic"
        Me.class1pic.Size = New System.Drawing.Size(26, 107)
        Me.class1pic.TabIndex = 305
        Me.class1pic.TabStop = False
        '
        'TextBox6
        '
        Me.TextBox6.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.TextBox6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox6.Location = New System.Drawing.Point(431, 13)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(146, 13)
        Me.TextBox6.TabIndex = 304
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView1.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridView1.ColumnHeadersHeight = 45
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column7, Me.Column8, Me.Column9, Me.Column10, Me.Column11, Me.Column12, Me.Column13, Me.Column14, Me.Column15, Me.Column16, Me.Column17, Me.Column18, Me.Column19, Me.Column22, Me.Column20, Me.SlotNumb, Me.Maxslots, Me.Column24})
        Me.DataGridView1.Location = New System.Drawing.Point(12, 212)
        Me.DataGridView1.Name = "DataGridView1"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.RowsDefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView1.Size = New System.Drawing.Size(1146, 289)
        Me.DataGridView1.TabIndex = 346
        '
        'Column1
        '
        Me.Column1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle11
        Me.Column1.DividerWidth = 3
        Me.Column1.HeaderText = "Rider Name "
        Me.Column1.MinimumWidth = 180
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column1.Width = 180
        '
        'Column2
        '
        Me.Column2.DividerWidth = 2
        Me.Column2.FillWeight = 50.0!
        Me.Column2.HeaderText = "#"
        Me.Column2.MinimumWidth = 50
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Column2.Width = 50
        '
        'Column3
        '
        Me.Column3.DividerWidth = 2
        Me.Column3.FillWeight = 37.0!
        Me.Column3.HeaderText = "Column3"
        Me.Column3.MinimumWidth = 37
        Me.Column3.Name = "Column3"
        Me.Column3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column3.Width = 37
        '
        'Column4
        '
        Me.Column4.DividerWidth = 2
        Me.Column4.FillWeight = 37.0!
        Me.Column4.HeaderText = "Column4"
        Me.Column4.MinimumWidth = 37
        Me.Column4.Name = "Column4"
        Me.Column4.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column4.Width = 37
        '
        'Column5
        '
        Me.Column5.DividerWidth = 2
        Me.Column5.FillWeight = 37.0!
        Me.Column5.HeaderText = "Column5"
        Me.Column5.MinimumWidth = 37
        Me.Column5.Name = "Column5"
        Me.Column5.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column5.Width = 37
        '
        'Column6
        '
        Me.Column6.DividerWidth = 2
        Me.Column6.FillWeight = 37.0!
        Me.Column6.HeaderText = "Column6"
        Me.Column6.MinimumWidth = 37
        Me.Column6.Name = "Column6"
        Me.Column6.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column6.Width = 37
        '
        'Column7
        '
        Me.Column7.DividerWidth = 2
        Me.Column7.FillWeight = 37.0!
        Me.Column7.HeaderText = "Column7"
        Me.Column7.MinimumWidth = 37
        Me.Column7.Name = "Column7"
        Me.Column7.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column7.Width = 37
        '
        'Column8
        '
        Me.Column8.DividerWidth = 2
        Me.Column8.FillWeight = 37.0!
        Me.Column8.HeaderText = "Column8"
        Me.Column8.MinimumWidth = 37
        Me.Column8.Name = "Column8"
        Me.Column8.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column8.Width = 37
        '
        'Column9
        '
        Me.Column9.DividerWidth = 2
        Me.Column9.FillWeight = 37.0!
        Me.Column9.HeaderText = "Column9"
        Me.Column9.MinimumWidth = 37
        Me.Column9.Name = "Column9"
        Me.Column9.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column9.Width = 37
        '
        'Column10
        '
        Me.Column10.DividerWidth = 3
        Me.Column10.FillWeight = 37.0!
        Me.Column10.HeaderText = "Column10"
        Me.Column10.MinimumWidth = 37
        Me.Column10.Name = "Column10"
        Me.Column10.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column10.Width = 37
        '
        'Column11
        '
        Me.Column11.DividerWidth = 2
        Me.Column11.FillWeight = 37.0!
        Me.Column11.HeaderText = "Column11"
        Me.Column11.MinimumWidth = 37
        Me.Column11.Name = "Column11"
        Me.Column11.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column11.Width = 37
        '
        'Column12
        '
        Me.Column12.DividerWidth = 2
        Me.Column12.FillWeight = 37.0!
        Me.Column12.HeaderText = "Column12"
        Me.Column12.MinimumWidth = 37
        Me.Column12.Name = "Column12"
        Me.Column12.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column12.Width = 37
        '
        'Column13
        '
        Me.Column13.DividerWidth = 2
        Me.Column13.FillWeight = 37.0!
        Me.Column13.HeaderText = "Column13"
        Me.Column13.MinimumWidth = 37
        Me.Column13.Name = "Column13"
        Me.Column13.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column13.Width = 37
        '
        'Column14
        '
        Me.Column14.DividerWidth = 2
        Me.Column14.FillWeight = 37.0!
        Me.Column14.HeaderText = "Column14"
        Me.Column14.MinimumWidth = 37
        Me.Column14.Name = "Column14"
        Me.Column14.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column14.Width = 37
        '
        'Column15
        '
        Me.Column15.DividerWidth = 2
        Me.Column15.FillWeight = 37.0!
        Me.Column15.HeaderText = "Column15"
        Me.Column15.MinimumWidth = 37
        Me.Column15.Name = "Column15"
        Me.Column15.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column15.Width = 37
        '
        'Column16
        '
        Me.Column16.DividerWidth = 2
        Me.Column16.FillWeight = 37.0!
        Me.Column16.HeaderText = "Column16"
        Me.Column16.MinimumWidth = 37
        Me.Column16.Name = "Column16"
        Me.Column16.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column16.Width = 37
        '
        'Column17
        '
        Me.Column17.DividerWidth = 2
        Me.Column17.FillWeight = 37.0!
        Me.Column17.HeaderText = "Column17"
        Me.Column17.MinimumWidth = 37
        Me.Column17.Name = "Column17"
        Me.Column17.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column17.Width = 37
        '
        'Column18
        '
        Me.Column18.DividerWidth = 2
        Me.Column18.FillWeight = 37.0!
        Me.Column18.HeaderText = "Column18"
        Me.Column18.MinimumWidth = 37
        Me.Column18.Name = "Column18"
        Me.Column18.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column18.Width = 37
        '
        'Column19
        '
        Me.Column19.DividerWidth = 2
        Me.Column19.FillWeight = 37.0!
        Me.Column19.HeaderText = "Column19"
        Me.Column19.MinimumWidth = 37
        Me.Column19.Name = "Column19"
        Me.Column19.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column19.Width = 37
        '
        'Column22
        '
        Me.Column22.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Column22.DividerWidth = 2
        Me.Column22.FillWeight = 37.0!
        Me.Column22.HeaderText = "Column22"
        Me.Column22.MinimumWidth = 37
        Me.Column22.Name = "Column22"
        Me.Column22.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column22.Width = 37
        '
        'Column20
        '
        Me.Column20.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Column20.DefaultCellStyle = DataGridViewCellStyle12
        Me.Column20.DividerWidth = 2
        Me.Column20.FillWeight = 37.0!
        Me.Column20.HeaderText = "Partner"
        Me.Column20.MinimumWidth = 70
        Me.Column20.Name = "Column20"
        Me.Column20.ReadOnly = True
        Me.Column20.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column20.Width = 70
        '
        'SlotNumb
        '
        Me.SlotNumb.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.SlotNumb.DefaultCellStyle = DataGridViewCellStyle1
        Me.SlotNumb.DividerWidth = 2
        Me.SlotNumb.FillWeight = 37.0!
        Me.SlotNumb.HeaderText = "Slot #"
        Me.SlotNumb.MinimumWidth = 45
        Me.SlotNumb.Name = "SlotNumb"
        Me.SlotNumb.ReadOnly = True
        Me.SlotNumb.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.SlotNumb.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SlotNumb.Width = 55
        '
        'Maxslots
        '
        Me.Maxslots.DividerWidth = 2
        Me.Maxslots.HeaderText = "Max Slots"
        Me.Maxslots.Name = "Maxslots"
        Me.Maxslots.ReadOnly = True
        Me.Maxslots.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Maxslots.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Maxslots.Width = 55
        '
        'Column24
        '
        Me.Column24.HeaderText = "Team #"
        Me.Column24.MinimumWidth = 55
        Me.Column24.Name = "Column24"
        Me.Column24.ReadOnly = True
        Me.Column24.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column24.Width = 55
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.AllowUserToResizeColumns = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridView2.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView2.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView2.ColumnHeadersHeight = 45
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridView2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewButtonColumn2, Me.DataGridViewButtonColumn3, Me.DataGridViewButtonColumn4, Me.DataGridViewButtonColumn5, Me.DataGridViewButtonColumn6, Me.DataGridViewButtonColumn7, Me.DataGridViewButtonColumn8, Me.DataGridViewButtonColumn1, Me.DataGridViewButtonColumn10, Me.DataGridViewButtonColumn11, Me.DataGridViewButtonColumn12, Me.DataGridViewButtonColumn13, Me.DataGridViewButtonColumn14, Me.DataGridViewButtonColumn15, Me.DataGridViewButtonColumn16, Me.DataGridViewButtonColumn17, Me.DataGridViewButtonColumn18, Me.Column23, Me.slotsAvail, Me.Column25, Me.Column21})
        Me.DataGridView2.Location = New System.Drawing.Point(12, 507)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView2.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridView2.RowHeadersVisible = False
        Me.DataGridView2.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView2.RowsDefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridView2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridView2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView2.Size = New System.Drawing.Size(1146, 104)
        Me.DataGridView2.TabIndex = 347
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewTextBoxColumn1.DividerWidth = 3
        Me.DataGridViewTextBoxColumn1.Frozen = True
        Me.DataGridViewTextBoxColumn1.HeaderText = "Team Name"
        Me.DataGridViewTextBoxColumn1.MinimumWidth = 180
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Width = 180
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DividerWidth = 2
        Me.DataGridViewTextBoxColumn2.FillWeight = 50.0!
        Me.DataGridViewTextBoxColumn2.Frozen = True
        Me.DataGridViewTextBoxColumn2.HeaderText = "Event Slots "
        Me.DataGridViewTextBoxColumn2.MinimumWidth = 50
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn2.Width = 60
        '
        'DataGridViewButtonColumn2
        '
        Me.DataGridViewButtonColumn2.DividerWidth = 2
        Me.DataGridViewButtonColumn2.FillWeight = 37.0!
        Me.DataGridViewButtonColumn2.Frozen = True
        Me.DataGridViewButtonColumn2.HeaderText = "Column3"
        Me.DataGridViewButtonColumn2.MinimumWidth = 37
        Me.DataGridViewButtonColumn2.Name = "DataGridViewButtonColumn2"
        Me.DataGridViewButtonColumn2.ReadOnly = True
        Me.DataGridViewButtonColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewButtonColumn2.Width = 37
        '
        'DataGridViewButtonColumn3
        '
        Me.DataGridViewButtonColumn3.DividerWidth = 2
        Me.DataGridViewButtonColumn3.FillWeight = 37.0!
        Me.DataGridViewButtonColumn3.Frozen = True
        Me.DataGridViewButtonColumn3.HeaderText = "Column4"
        Me.DataGridViewButtonColumn3.MinimumWidth = 37
        Me.DataGridViewButtonColumn3.Name = "DataGridViewButtonColumn3"
        Me.DataGridViewButtonColumn3.ReadOnly = True
        Me.DataGridViewButtonColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewButtonColumn3.Width = 37
        '
        'DataGridViewButtonColumn4
        '
        Me.DataGridViewButtonColumn4.DividerWidth = 2
        Me.DataGridViewButtonColumn4.FillWeight = 37.0!
        Me.DataGridViewButtonColumn4.Frozen = True
        Me.DataGridViewButtonColumn4.HeaderText = "Column5"
        Me.DataGridViewButtonColumn4.MinimumWidth = 37
        Me.DataGridViewButtonColumn4.Name = "DataGridViewButtonColumn4"
        Me.DataGridViewButtonColumn4.ReadOnly = True
        Me.DataGridViewButtonColumn4.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewButtonColumn4.Width = 37
        '
        'DataGridViewButtonColumn5
        '
        Me.DataGridViewButtonColumn5.DividerWidth = 2
        Me.DataGridViewButtonColumn5.FillWeight = 37.0!
        Me.DataGridViewButtonColumn5.Frozen = True
        Me.DataGridViewButtonColumn5.HeaderText = "Column6"
        Me.DataGridViewButtonColumn5.MinimumWidth = 37
        Me.DataGridViewButtonColumn5.Name = "DataGridViewButtonColumn5"
        Me.DataGridViewButtonColumn5.ReadOnly = True
        Me.DataGridViewButtonColumn5.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewButtonColumn5.Width = 37
        '
        'DataGridViewButtonColumn6
        '
        Me.DataGridViewButtonColumn6.DividerWidth = 2
        Me.DataGridViewButtonColumn6.FillWeight = 37.0!
        Me.DataGridViewButtonColumn6.Frozen = True
        Me.DataGridViewButtonColumn6.HeaderText = "Column7"
        Me.DataGridViewButtonColumn6.MinimumWidth = 37
        Me.DataGridViewButtonColumn6.Name = "DataGridViewButtonColumn6"
        Me.DataGridViewButtonColumn6.ReadOnly = True
        Me.DataGridViewButtonColumn6.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewButtonColumn6.Width = 37
        '
        'DataGridViewButtonColumn7
        '
        Me.DataGridViewButtonColumn7.DividerWidth = 2
        Me.DataGridViewButtonColumn7.FillWeight = 37.0!
        Me.DataGridViewButtonColumn7.Frozen = True
        Me.DataGridViewButtonColumn7.HeaderText = "Column8"
        Me.DataGridViewButtonColumn7.MinimumWidth = 37
        Me.DataGridViewButtonColumn7.Name = "DataGridViewButtonColumn7"
        Me.DataGridViewButtonColumn7.ReadOnly = True
        Me.DataGridViewButtonColumn7.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewButtonColumn7.Width = 37
        '
        'DataGridViewButtonColumn8
        '
        Me.DataGridViewButtonColumn8.DividerWidth = 2
        Me.DataGridViewButtonColumn8.FillWeight = 37.0!
        Me.DataGridViewButtonColumn8.Frozen = True
        Me.DataGridViewButtonColumn8.HeaderText = "Column9"
        Me.DataGridViewButtonColumn8.MinimumWidth = 37
        Me.DataGridViewButtonColumn8.Name = "DataGridViewButtonColumn8"
        Me.DataGridViewButtonColumn8.ReadOnly = True
        Me.DataGridViewButtonColumn8.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewButtonColumn8.Width = 37
        '
        'DataGridViewButtonColumn1
        '
        Me.DataGridViewButtonColumn1.DividerWidth = 3
        Me.DataGridViewButtonColumn1.FillWeight = 37.0!
        Me.DataGridViewButtonColumn1.Frozen = True
        Me.DataGridViewButtonColumn1.HeaderText = "Column10"
        Me.DataGridViewButtonColumn1.MinimumWidth = 37
        Me.DataGridViewButtonColumn1.Name = "DataGridViewButtonColumn1"
        Me.DataGridViewButtonColumn1.ReadOnly = True
        Me.DataGridViewButtonColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewButtonColumn1.Width = 37
        '
        'DataGridViewButtonColumn10
        '
        Me.DataGridViewButtonColumn10.DividerWidth = 2
        Me.DataGridViewButtonColumn10.FillWeight = 37.0!
        Me.DataGridViewButtonColumn10.Frozen = True
        Me.DataGridViewButtonColumn10.HeaderText = "Column11"
        Me.DataGridViewButtonColumn10.MinimumWidth = 37
        Me.DataGridViewButtonColumn10.Name = "DataGridViewButtonColumn10"
        Me.DataGridViewButtonColumn10.ReadOnly = True
        Me.DataGridViewButtonColumn10.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewButtonColumn10.Width = 37
        '
        'DataGridViewButtonColumn11
        '
        Me.DataGridViewButtonColumn11.DividerWidth = 2
        Me.DataGridViewButtonColumn11.FillWeight = 37.0!
        Me.DataGridViewButtonColumn11.Frozen = True
        Me.DataGridViewButtonColumn11.HeaderText = "Column12"
        Me.DataGridViewButtonColumn11.MinimumWidth = 37
        Me.DataGridViewButtonColumn11.Name = "DataGridViewButtonColumn11"
        Me.DataGridViewButtonColumn11.ReadOnly = True
        Me.DataGridViewButtonColumn11.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewButtonColumn11.Width = 37
        '
        'DataGridViewButtonColumn12
        '
        Me.DataGridViewButtonColumn12.DividerWidth = 2
        Me.DataGridViewButtonColumn12.FillWeight = 37.0!
        Me.DataGridViewButtonColumn12.Frozen = True
        Me.DataGridViewButtonColumn12.HeaderText = "Column13"
        Me.DataGridViewButtonColumn12.MinimumWidth = 37
        Me.DataGridViewButtonColumn12.Name = "DataGridViewButtonColumn12"
        Me.DataGridViewButtonColumn12.ReadOnly = True
        Me.DataGridViewButtonColumn12.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewButtonColumn12.Width = 37
        '
        'DataGridViewButtonColumn13
        '
        Me.DataGridViewButtonColumn13.DividerWidth = 2
        Me.DataGridViewButtonColumn13.FillWeight = 37.0!
        Me.DataGridViewButtonColumn13.Frozen = True
        Me.DataGridViewButtonColumn13.HeaderText = "Column14"
        Me.DataGridViewButtonColumn13.MinimumWidth = 37
        Me.DataGridViewButtonColumn13.Name = "DataGridViewButtonColumn13"
        Me.DataGridViewButtonColumn13.ReadOnly = True
        Me.DataGridViewButtonColumn13.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewButtonColumn13.Width = 37
        '
        'DataGridViewButtonColumn14
        '
        Me.DataGridViewButtonColumn14.DividerWidth = 2
        Me.DataGridViewButtonColumn14.FillWeight = 37.0!
        Me.DataGridViewButtonColumn14.Frozen = True
        Me.DataGridViewButtonColumn14.HeaderText = "Column15"
        Me.DataGridViewButtonColumn14.MinimumWidth = 37
        Me.DataGridViewButtonColumn14.Name = "DataGridViewButtonColumn14"
        Me.DataGridViewButtonColumn14.ReadOnly = True
        Me.DataGridViewButtonColumn14.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewButtonColumn14.Width = 37
        '
        'DataGridViewButtonColumn15
        '
        Me.DataGridViewButtonColumn15.DividerWidth = 2
        Me.DataGridViewButtonColumn15.FillWeight = 37.0!
        Me.DataGridViewButtonColumn15.Frozen = True
        Me.DataGridViewButtonColumn15.HeaderText = "Column16"
        Me.DataGridViewButtonColumn15.MinimumWidth = 37
        Me.DataGridViewButtonColumn15.Name = "DataGridViewButtonColumn15"
        Me.DataGridViewButtonColumn15.ReadOnly = True
        Me.DataGridViewButtonColumn15.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewButtonColumn15.Width = 37
        '
        'DataGridViewButtonColumn16
        '
        Me.DataGridViewButtonColumn16.DividerWidth = 2
        Me.DataGridViewButtonColumn16.FillWeight = 37.0!
        Me.DataGridViewButtonColumn16.Frozen = True
        Me.DataGridViewButtonColumn16.HeaderText = "Column17"
        Me.DataGridViewButtonColumn16.MinimumWidth = 37
        Me.DataGridViewButtonColumn16.Name = "DataGridViewButtonColumn16"
        Me.DataGridViewButtonColumn16.ReadOnly = True
        Me.DataGridViewButtonColumn16.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewButtonColumn16.Width = 37
        '
        'DataGridViewButtonColumn17
        '
        Me.DataGridViewButtonColumn17.DividerWidth = 2
        Me.DataGridViewButtonColumn17.FillWeight = 37.0!
        Me.DataGridViewButtonColumn17.Frozen = True
        Me.DataGridViewButtonColumn17.HeaderText = "Column18"
        Me.DataGridViewButtonColumn17.MinimumWidth = 37
        Me.DataGridViewButtonColumn17.Name = "DataGridViewButtonColumn17"
        Me.DataGridViewButtonColumn17.ReadOnly = True
        Me.DataGridViewButtonColumn17.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewButtonColumn17.Width = 37
        '
        'DataGridViewButtonColumn18
        '
        Me.DataGridViewButtonColumn18.DividerWidth = 2
        Me.DataGridViewButtonColumn18.FillWeight = 37.0!
        Me.DataGridViewButtonColumn18.Frozen = True
        Me.DataGridViewButtonColumn18.HeaderText = "Column19"
        Me.DataGridViewButtonColumn18.MinimumWidth = 37
        Me.DataGridViewButtonColumn18.Name = "DataGridViewButtonColumn18"
        Me.DataGridViewButtonColumn18.ReadOnly = True
        Me.DataGridViewButtonColumn18.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewButtonColumn18.Width = 37
        '
        'Column23
        '
        Me.Column23.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Column23.DividerWidth = 2
        Me.Column23.FillWeight = 37.0!
        Me.Column23.Frozen = True
        Me.Column23.HeaderText = "Column23"
        Me.Column23.MinimumWidth = 37
        Me.Column23.Name = "Column23"
        Me.Column23.ReadOnly = True
        Me.Column23.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column23.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column23.Width = 37
        '
        'slotsAvail
        '
        Me.slotsAvail.DividerWidth = 2
        Me.slotsAvail.HeaderText = "Team Slots Avail"
        Me.slotsAvail.Name = "slotsAvail"
        Me.slotsAvail.ReadOnly = True
        Me.slotsAvail.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.slotsAvail.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.slotsAvail.Width = 110
        '
        'Column25
        '
        Me.Column25.DividerWidth = 2
        Me.Column25.HeaderText = "Team #"
        Me.Column25.MinimumWidth = 55
        Me.Column25.Name = "Column25"
        Me.Column25.ReadOnly = True
        Me.Column25.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column25.Width = 55
        '
        'Column21
        '
        Me.Column21.HeaderText = "Division"
        Me.Column21.Name = "Column21"
        Me.Column21.ReadOnly = True
        Me.Column21.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'Partnerlst
        '
        Me.Partnerlst.FormattingEnabled = True
        Me.Partnerlst.Location = New System.Drawing.Point(979, 326)
        Me.Partnerlst.Name = "Partnerlst"
        Me.Partnerlst.Size = New System.Drawing.Size(46, 82)
        Me.Partnerlst.TabIndex = 348
        Me.Partnerlst.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(41, 89)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(179, 20)
        Me.TextBox1.TabIndex = 349
        '
        'TextBox2
        '
        Me.TextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(41, 138)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(179, 20)
        Me.TextBox2.TabIndex = 350
        '
        'JuniorOneTeam
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1170, 663)
        Me.ControlBox = False
        Me.Controls.Add(Me.Partnerlst)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.DataGridView2)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.class18pic)
        Me.Controls.Add(Me.TableLayoutPanel4)
        Me.Controls.Add(Me.class17pic)
        Me.Controls.Add(Me.class16pic)
        Me.Controls.Add(Me.class15pic)
        Me.Controls.Add(Me.class14pic)
        Me.Controls.Add(Me.class13pic)
        Me.Controls.Add(Me.class12pic)
        Me.Controls.Add(Me.class11pic)
        Me.Controls.Add(Me.class10pic)
        Me.Controls.Add(Me.class9pic)
        Me.Controls.Add(Me.class8pic)
        Me.Controls.Add(Me.class7pic)
        Me.Controls.Add(Me.class6pic)
        Me.Controls.Add(Me.class5pic)
        Me.Controls.Add(Me.class4pic)
        Me.Controls.Add(Me.class3pic)
        Me.Controls.Add(Me.class2pic)
        Me.Controls.Add(Me.class1pic)
        Me.Controls.Add(Me.TextBox6)
        Me.Name = "JuniorOneTeam"
        Me.Text = "Junior One Team Schedule"
        CType(Me.class18pic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel4.ResumeLayout(False)
        CType(Me.class17pic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.class16pic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.class15pic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.class14pic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.class13pic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.class12pic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.class11pic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.class10pic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.class9pic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.class8pic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.class7pic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.class6pic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.class5pic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.class4pic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.class3pic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.class2pic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.class1pic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents class18pic As System.Windows.Forms.PictureBox
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Cancelbtn As System.Windows.Forms.Button
    Friend WithEvents Updatebtn As System.Windows.Forms.Button
    Friend WithEvents class17pic As System.Windows.Forms.PictureBox
    Friend WithEvents class16pic As System.Windows.Forms.PictureBox
    Friend WithEvents class15pic As System.Windows.Forms.PictureBox
    Friend WithEvents class14pic As System.Windows.Forms.PictureBox
    Friend WithEvents class13pic As System.Windows.Forms.PictureBox
    Friend WithEvents class12pic As System.Windows.Forms.PictureBox
    Friend WithEvents class11pic As System.Windows.Forms.PictureBox
    Friend WithEvents class10pic As System.Windows.Forms.PictureBox
    Friend WithEvents class9pic As System.Windows.Forms.PictureBox
    Friend WithEvents class8pic As System.Windows.Forms.PictureBox
    Friend WithEvents class7pic As System.Windows.Forms.PictureBox
    Friend WithEvents class6pic As System.Windows.Forms.PictureBox
    Friend WithEvents class5pic As System.Windows.Forms.PictureBox
    Friend WithEvents class4pic As System.Windows.Forms.PictureBox
    Friend WithEvents class3pic As System.Windows.Forms.PictureBox
    Friend WithEvents class2pic As System.Windows.Forms.PictureBox
    Friend WithEvents class1pic As System.Windows.Forms.PictureBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents Partnerlst As System.Windows.Forms.ListBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Column14 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Column15 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Column16 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Column17 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Column18 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Column19 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Column22 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Column20 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents SlotNumb As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Maxslots As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewButtonColumn2 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewButtonColumn3 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewButtonColumn4 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewButtonColumn5 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewButtonColumn6 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewButtonColumn7 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewButtonColumn8 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewButtonColumn1 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewButtonColumn10 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewButtonColumn11 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewButtonColumn12 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewButtonColumn13 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewButtonColumn14 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewButtonColumn15 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewButtonColumn16 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewButtonColumn17 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewButtonColumn18 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Column23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents slotsAvail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column21 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
