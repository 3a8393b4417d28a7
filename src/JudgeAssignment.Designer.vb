<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class JudgeAssignment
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
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.DivisionJudges = New System.Windows.Forms.DataGridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Aclass17pic = New System.Windows.Forms.PictureBox()
        Me.Aclass16pic = New System.Windows.Forms.PictureBox()
        Me.Aclass15pic = New System.Windows.Forms.PictureBox()
        Me.Aclass14pic = New System.Windows.Forms.PictureBox()
        Me.Aclass13pic = New System.Windows.Forms.PictureBox()
        Me.Aclass12pic = New System.Windows.Forms.PictureBox()
        Me.Aclass11pic = New System.Windows.Forms.PictureBox()
        Me.Aclass10pic = New System.Windows.Forms.PictureBox()
        Me.Aclass9pic = New System.Windows.Forms.PictureBox()
        Me.Aclass8pic = New System.Windows.Forms.PictureBox()
        Me.Aclass7pic = New System.Windows.Forms.PictureBox()
        Me.Aclass6pic = New System.Windows.Forms.PictureBox()
        Me.Aclass5pic = New System.Windows.Forms.PictureBox()
        Me.Aclass4pic = New System.Windows.Forms.PictureBox()
        Me.Aclass3pic = New System.Windows.Forms.PictureBox()
        Me.Aclass2pic = New System.Windows.Forms.PictureBox()
        Me.Aclass1pic = New System.Windows.Forms.PictureBox()
        Me.CheckedListBox1 = New System.Windows.Forms.CheckedListBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewButtonColumn2 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewButtonColumn3 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewButtonColumn4 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewButtonColumn5 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewButtonColumn6 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewButtonColumn7 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewButtonColumn8 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewButtonColumn9 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewButtonColumn10 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewButtonColumn11 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewButtonColumn12 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewButtonColumn13 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewButtonColumn14 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewButtonColumn15 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewButtonColumn16 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewButtonColumn17 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewButtonColumn18 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.divi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.DivisionJudges, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Aclass17pic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Aclass16pic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Aclass15pic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Aclass14pic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Aclass13pic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Aclass12pic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Aclass11pic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Aclass10pic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Aclass9pic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Aclass8pic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Aclass7pic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Aclass6pic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Aclass5pic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Aclass4pic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Aclass3pic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Aclass2pic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Aclass1pic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(1061, 603)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "Update"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(116, -53)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(477, 20)
        Me.TextBox6.TabIndex = 4
        '
        'DivisionJudges
        '
        Me.DivisionJudges.AllowUserToAddRows = False
        Me.DivisionJudges.AllowUserToDeleteRows = False
        Me.DivisionJudges.AllowUserToResizeColumns = False
        Me.DivisionJudges.AllowUserToResizeRows = False
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DivisionJudges.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.DivisionJudges.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DivisionJudges.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DivisionJudges.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DivisionJudges.ColumnHeadersHeight = 45
        Me.DivisionJudges.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DivisionJudges.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewButtonColumn2, Me.DataGridViewButtonColumn3, Me.DataGridViewButtonColumn4, Me.DataGridViewButtonColumn5, Me.DataGridViewButtonColumn6, Me.DataGridViewButtonColumn7, Me.DataGridViewButtonColumn8, Me.DataGridViewButtonColumn9, Me.DataGridViewButtonColumn10, Me.DataGridViewButtonColumn11, Me.DataGridViewButtonColumn12, Me.DataGridViewButtonColumn13, Me.DataGridViewButtonColumn14, Me.DataGridViewButtonColumn15, Me.DataGridViewButtonColumn16, Me.DataGridViewButtonColumn17, Me.DataGridViewButtonColumn18, Me.divi})
        Me.DivisionJudges.Location = New System.Drawing.Point(24, 416)
        Me.DivisionJudges.Name = "DivisionJudges"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DivisionJudges.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DivisionJudges.RowHeadersVisible = False
        Me.DivisionJudges.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DivisionJudges.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.DivisionJudges.RowTemplate.Height = 30
        Me.DivisionJudges.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DivisionJudges.Size = New System.Drawing.Size(1017, 213)
        Me.DivisionJudges.TabIndex = 447
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(68, 335)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 17)
        Me.Label1.TabIndex = 446
        Me.Label1.Text = "Label1"
        '
        'Aclass17pic
        '
        Me.Aclass17pic.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Aclass17pic.Location = New System.Drawing.Point(989, 310)
        Me.Aclass17pic.Name = "Aclass17pic"
        Me.Aclass17pic.Size = New System.Drawing.Size(32, 105)
        Me.Aclass17pic.TabIndex = 444
        Me.Aclass17pic.TabStop = False
        '
        'Aclass16pic
        '
        Me.Aclass16pic.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Aclass16pic.Location = New System.Drawing.Point(942, 308)
        Me.Aclass16pic.Name = "Aclass16pic"
        Me.Aclass16pic.Size = New System.Drawing.Size(32, 105)
        Me.Aclass16pic.TabIndex = 443
        Me.Aclass16pic.TabStop = False
        '
        'Aclass15pic
        '
        Me.Aclass15pic.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Aclass15pic.Location = New System.Drawing.Point(892, 310)
        Me.Aclass15pic.Name = "Aclass15pic"
        Me.Aclass15pic.Size = New System.Drawing.Size(32, 105)
        Me.Aclass15pic.TabIndex = 442
        Me.Aclass15pic.TabStop = False
        '
        'Aclass14pic
        '
        Me.Aclass14pic.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Aclass14pic.Location = New System.Drawing.Point(843, 310)
        Me.Aclass14pic.Name = "Aclass14pic"
        Me.Aclass14pic.Size = New System.Drawing.Size(32, 105)
        Me.Aclass14pic.TabIndex = 441
        Me.Aclass14pic.TabStop = False
        '
        'Aclass13pic
        '
        Me.Aclass13pic.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Aclass13pic.Location = New System.Drawing.Point(796, 309)
        Me.Aclass13pic.Name = "Aclass13pic"
        Me.Aclass13pic.Size = New System.Drawing.Size(32, 105)
        Me.Aclass13pic.TabIndex = 440
        Me.Aclass13pic.TabStop = False
        '
        'Aclass12pic
        '
        Me.Aclass12pic.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Aclass12pic.Location = New System.Drawing.Point(743, 310)
        Me.Aclass12pic.Name = "Aclass12pic"
        Me.Aclass12pic.Size = New System.Drawing.Size(32, 105)
        Me.Aclass12pic.TabIndex = 439
        Me.Aclass12pic.TabStop = False
        '
        'Aclass11pic
        '
        Me.Aclass11pic.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Aclass11pic.Location = New System.Drawing.Point(693, 311)
        Me.Aclass11pic.Name = "Aclass11pic"
        Me.Aclass11pic.Size = New System.Drawing.Size(32, 104)
        Me.Aclass11pic.TabIndex = 438
        Me.Aclass11pic.TabStop = False
        '
        'Aclass10pic
        '
        Me.Aclass10pic.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Aclass10pic.Location = New System.Drawing.Point(641, 311)
        Me.Aclass10pic.Name = "Aclass10pic"
        Me.Aclass10pic.Size = New System.Drawing.Size(32, 105)
        Me.Aclass10pic.TabIndex = 437
        Me.Aclass10pic.TabStop = False
        '
        'Aclass9pic
        '
        Me.Aclass9pic.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Aclass9pic.Location = New System.Drawing.Point(590, 310)
        Me.Aclass9pic.Name = "Aclass9pic"
        Me.Aclass9pic.Size = New System.Drawing.Size(32, 105)
        Me.Aclass9pic.TabIndex = 436
        Me.Aclass9pic.TabStop = False
        '
        'Aclass8pic
        '
        Me.Aclass8pic.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Aclass8pic.Location = New System.Drawing.Point(543, 311)
        Me.Aclass8pic.Name = "Aclass8pic"
        Me.Aclass8pic.Size = New System.Drawing.Size(32, 105)
        Me.Aclass8pic.TabIndex = 435
        Me.Aclass8pic.TabStop = False
        '
        'Aclass7pic
        '
        Me.Aclass7pic.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Aclass7pic.Location = New System.Drawing.Point(496, 311)
        Me.Aclass7pic.Name = "Aclass7pic"
        Me.Aclass7pic.Size = New System.Drawing.Size(32, 105)
        Me.Aclass7pic.TabIndex = 434
        Me.Aclass7pic.TabStop = False
        '
        'Aclass6pic
        '
        Me.Aclass6pic.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Aclass6pic.Location = New System.Drawing.Point(449, 309)
        Me.Aclass6pic.Name = "Aclass6pic"
        Me.Aclass6pic.Size = New System.Drawing.Size(32, 105)
        Me.Aclass6pic.TabIndex = 433
        Me.Aclass6pic.TabStop = False
        '
        'Aclass5pic
        '
        Me.Aclass5pic.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Aclass5pic.Location = New System.Drawing.Point(395, 308)
        Me.Aclass5pic.Name = "Aclass5pic"
        Me.Aclass5pic.Size = New System.Drawing.Size(32, 105)
        Me.Aclass5pic.TabIndex = 432
        Me.Aclass5pic.TabStop = False
        '
        'Aclass4pic
        '
        Me.Aclass4pic.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Aclass4pic.Location = New System.Drawing.Point(344, 307)
        Me.Aclass4pic.Name = "Aclass4pic"
        Me.Aclass4pic.Size = New System.Drawing.Size(32, 105)
        Me.Aclass4pic.TabIndex = 431
        Me.Aclass4pic.TabStop = False
        '
        'Aclass3pic
        '
        Me.Aclass3pic.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Aclass3pic.Location = New System.Drawing.Point(295, 309)
        Me.Aclass3pic.Name = "Aclass3pic"
        Me.Aclass3pic.Size = New System.Drawing.Size(32, 105)
        Me.Aclass3pic.TabIndex = 430
        Me.Aclass3pic.TabStop = False
        '
        'Aclass2pic
        '
        Me.Aclass2pic.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Aclass2pic.Location = New System.Drawing.Point(247, 309)
        Me.Aclass2pic.Name = "Aclass2pic"
        Me.Aclass2pic.Size = New System.Drawing.Size(32, 104)
        Me.Aclass2pic.TabIndex = 429
        Me.Aclass2pic.TabStop = False
        '
        'Aclass1pic
        '
        Me.Aclass1pic.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Aclass1pic.Location = New System.Drawing.Point(199, 308)
        Me.Aclass1pic.Name = "Aclass1pic"
        Me.Aclass1pic.Size = New System.Drawing.Size(32, 105)
        Me.Aclass1pic.TabIndex = 428
        Me.Aclass1pic.TabStop = False
        '
        'CheckedListBox1
        '
        Me.CheckedListBox1.CheckOnClick = True
        Me.CheckedListBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckedListBox1.FormattingEnabled = True
        Me.CheckedListBox1.Location = New System.Drawing.Point(213, 74)
        Me.CheckedListBox1.Name = "CheckedListBox1"
        Me.CheckedListBox1.Size = New System.Drawing.Size(628, 214)
        Me.CheckedListBox1.TabIndex = 448
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(77, 32)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(829, 23)
        Me.TextBox1.TabIndex = 449
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridViewTextBoxColumn1.DividerWidth = 3
        Me.DataGridViewTextBoxColumn1.HeaderText = "Division"
        Me.DataGridViewTextBoxColumn1.MinimumWidth = 160
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn1.Width = 160
        '
        'DataGridViewButtonColumn2
        '
        Me.DataGridViewButtonColumn2.DividerWidth = 2
        Me.DataGridViewButtonColumn2.FillWeight = 37.0!
        Me.DataGridViewButtonColumn2.HeaderText = "Column1"
        Me.DataGridViewButtonColumn2.MinimumWidth = 50
        Me.DataGridViewButtonColumn2.Name = "DataGridViewButtonColumn2"
        Me.DataGridViewButtonColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewButtonColumn2.Width = 50
        '
        'DataGridViewButtonColumn3
        '
        Me.DataGridViewButtonColumn3.DividerWidth = 2
        Me.DataGridViewButtonColumn3.FillWeight = 37.0!
        Me.DataGridViewButtonColumn3.HeaderText = "Column2"
        Me.DataGridViewButtonColumn3.MinimumWidth = 50
        Me.DataGridViewButtonColumn3.Name = "DataGridViewButtonColumn3"
        Me.DataGridViewButtonColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewButtonColumn3.Width = 50
        '
        'DataGridViewButtonColumn4
        '
        Me.DataGridViewButtonColumn4.DividerWidth = 2
        Me.DataGridViewButtonColumn4.FillWeight = 37.0!
        Me.DataGridViewButtonColumn4.HeaderText = "Column3"
        Me.DataGridViewButtonColumn4.MinimumWidth = 50
        Me.DataGridViewButtonColumn4.Name = "DataGridViewButtonColumn4"
        Me.DataGridViewButtonColumn4.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewButtonColumn4.Width = 50
        '
        'DataGridViewButtonColumn5
        '
        Me.DataGridViewButtonColumn5.DividerWidth = 2
        Me.DataGridViewButtonColumn5.FillWeight = 37.0!
        Me.DataGridViewButtonColumn5.HeaderText = "Column4"
        Me.DataGridViewButtonColumn5.MinimumWidth = 50
        Me.DataGridViewButtonColumn5.Name = "DataGridViewButtonColumn5"
        Me.DataGridViewButtonColumn5.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewButtonColumn5.Width = 50
        '
        'DataGridViewButtonColumn6
        '
        Me.DataGridViewButtonColumn6.DividerWidth = 2
        Me.DataGridViewButtonColumn6.FillWeight = 37.0!
        Me.DataGridViewButtonColumn6.HeaderText = "Column5"
        Me.DataGridViewButtonColumn6.MinimumWidth = 50
        Me.DataGridViewButtonColumn6.Name = "DataGridViewButtonColumn6"
        Me.DataGridViewButtonColumn6.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewButtonColumn6.Width = 50
        '
        'DataGridViewButtonColumn7
        '
        Me.DataGridViewButtonColumn7.DividerWidth = 2
        Me.DataGridViewButtonColumn7.FillWeight = 37.0!
        Me.DataGridViewButtonColumn7.HeaderText = "Column6"
        Me.DataGridViewButtonColumn7.MinimumWidth = 50
        Me.DataGridViewButtonColumn7.Name = "DataGridViewButtonColumn7"
        Me.DataGridViewButtonColumn7.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewButtonColumn7.Width = 50
        '
        'DataGridViewButtonColumn8
        '
        Me.DataGridViewButtonColumn8.DividerWidth = 2
        Me.DataGridViewButtonColumn8.FillWeight = 37.0!
        Me.DataGridViewButtonColumn8.HeaderText = "Column7"
        Me.DataGridViewButtonColumn8.MinimumWidth = 50
        Me.DataGridViewButtonColumn8.Name = "DataGridViewButtonColumn8"
        Me.DataGridViewButtonColumn8.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewButtonColumn8.Width = 50
        '
        'DataGridViewButtonColumn9
        '
        Me.DataGridViewButtonColumn9.DividerWidth = 3
        Me.DataGridViewButtonColumn9.FillWeight = 37.0!
        Me.DataGridViewButtonColumn9.HeaderText = "Column8"
        Me.DataGridViewButtonColumn9.MinimumWidth = 50
        Me.DataGridViewButtonColumn9.Name = "DataGridViewButtonColumn9"
        Me.DataGridViewButtonColumn9.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewButtonColumn9.Width = 50
        '
        'DataGridViewButtonColumn10
        '
        Me.DataGridViewButtonColumn10.DividerWidth = 2
        Me.DataGridViewButtonColumn10.FillWeight = 37.0!
        Me.DataGridViewButtonColumn10.HeaderText = "Column9"
        Me.DataGridViewButtonColumn10.MinimumWidth = 50
        Me.DataGridViewButtonColumn10.Name = "DataGridViewButtonColumn10"
        Me.DataGridViewButtonColumn10.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewButtonColumn10.Width = 50
        '
        'DataGridViewButtonColumn11
        '
        Me.DataGridViewButtonColumn11.DividerWidth = 2
        Me.DataGridViewButtonColumn11.FillWeight = 37.0!
        Me.DataGridViewButtonColumn11.HeaderText = "Column10"
        Me.DataGridViewButtonColumn11.MinimumWidth = 50
        Me.DataGridViewButtonColumn11.Name = "DataGridViewButtonColumn11"
        Me.DataGridViewButtonColumn11.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewButtonColumn11.Width = 50
        '
        'DataGridViewButtonColumn12
        '
        Me.DataGridViewButtonColumn12.DividerWidth = 2
        Me.DataGridViewButtonColumn12.FillWeight = 37.0!
        Me.DataGridViewButtonColumn12.HeaderText = "Column11"
        Me.DataGridViewButtonColumn12.MinimumWidth = 50
        Me.DataGridViewButtonColumn12.Name = "DataGridViewButtonColumn12"
        Me.DataGridViewButtonColumn12.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewButtonColumn12.Width = 50
        '
        'DataGridViewButtonColumn13
        '
        Me.DataGridViewButtonColumn13.DividerWidth = 2
        Me.DataGridViewButtonColumn13.FillWeight = 37.0!
        Me.DataGridViewButtonColumn13.HeaderText = "Column12"
        Me.DataGridViewButtonColumn13.MinimumWidth = 50
        Me.DataGridViewButtonColumn13.Name = "DataGridViewButtonColumn13"
        Me.DataGridViewButtonColumn13.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewButtonColumn13.Width = 50
        '
        'DataGridViewButtonColumn14
        '
        Me.DataGridViewButtonColumn14.DividerWidth = 2
        Me.DataGridViewButtonColumn14.FillWeight = 37.0!
        Me.DataGridViewButtonColumn14.HeaderText = "Column13"
        Me.DataGridViewButtonColumn14.MinimumWidth = 50
        Me.DataGridViewButtonColumn14.Name = "DataGridViewButtonColumn14"
        Me.DataGridViewButtonColumn14.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewButtonColumn14.Width = 50
        '
        'DataGridViewButtonColumn15
        '
        Me.DataGridViewButtonColumn15.DividerWidth = 2
        Me.DataGridViewButtonColumn15.FillWeight = 37.0!
        Me.DataGridViewButtonColumn15.HeaderText = "Column14"
        Me.DataGridViewButtonColumn15.MinimumWidth = 50
        Me.DataGridViewButtonColumn15.Name = "DataGridViewButtonColumn15"
        Me.DataGridViewButtonColumn15.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewButtonColumn15.Width = 50
        '
        'DataGridViewButtonColumn16
        '
        Me.DataGridViewButtonColumn16.DividerWidth = 2
        Me.DataGridViewButtonColumn16.FillWeight = 37.0!
        Me.DataGridViewButtonColumn16.HeaderText = "Column15"
        Me.DataGridViewButtonColumn16.MinimumWidth = 50
        Me.DataGridViewButtonColumn16.Name = "DataGridViewButtonColumn16"
        Me.DataGridViewButtonColumn16.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewButtonColumn16.Width = 50
        '
        'DataGridViewButtonColumn17
        '
        Me.DataGridViewButtonColumn17.DividerWidth = 2
        Me.DataGridViewButtonColumn17.FillWeight = 37.0!
        Me.DataGridViewButtonColumn17.HeaderText = "Column16"
        Me.DataGridViewButtonColumn17.MinimumWidth = 50
        Me.DataGridViewButtonColumn17.Name = "DataGridViewButtonColumn17"
        Me.DataGridViewButtonColumn17.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewButtonColumn17.Width = 50
        '
        'DataGridViewButtonColumn18
        '
        Me.DataGridViewButtonColumn18.DividerWidth = 2
        Me.DataGridViewButtonColumn18.FillWeight = 37.0!
        Me.DataGridViewButtonColumn18.HeaderText = "Column17"
        Me.DataGridViewButtonColumn18.MinimumWidth = 50
        Me.DataGridViewButtonColumn18.Name = "DataGridViewButtonColumn18"
        Me.DataGridViewButtonColumn18.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewButtonColumn18.Width = 50
        '
        'divi
        '
        Me.divi.HeaderText = "divi"
        Me.divi.Name = "divi"
        Me.divi.ReadOnly = True
        Me.divi.Visible = False
        '
        'JudgeAssignment
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(1219, 644)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.CheckedListBox1)
        Me.Controls.Add(Me.DivisionJudges)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Aclass17pic)
        Me.Controls.Add(Me.Aclass16pic)
        Me.Controls.Add(Me.Aclass15pic)
        Me.Controls.Add(Me.Aclass14pic)
        Me.Controls.Add(Me.Aclass13pic)
        Me.Controls.Add(Me.Aclass12pic)
        Me.Controls.Add(Me.Aclass11pic)
        Me.Controls.Add(Me.Aclass10pic)
        Me.Controls.Add(Me.Aclass9pic)
        Me.Controls.Add(Me.Aclass8pic)
        Me.Controls.Add(Me.Aclass7pic)
        Me.Controls.Add(Me.Aclass6pic)
        Me.Controls.Add(Me.Aclass5pic)
        Me.Controls.Add(Me.Aclass4pic)
        Me.Controls.Add(Me.Aclass3pic)
        Me.Controls.Add(Me.Aclass2pic)
        Me.Controls.Add(Me.Aclass1pic)
        Me.Controls.Add(Me.TextBox6)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "JudgeAssignment"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Judge Assignment"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.DivisionJudges, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Aclass17pic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Aclass16pic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Aclass15pic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Aclass14pic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Aclass13pic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Aclass12pic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Aclass11pic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Aclass10pic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Aclass9pic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Aclass8pic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Aclass7pic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Aclass6pic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Aclass5pic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Aclass4pic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Aclass3pic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Aclass2pic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Aclass1pic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents DivisionJudges As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Aclass17pic As System.Windows.Forms.PictureBox
    Friend WithEvents Aclass16pic As System.Windows.Forms.PictureBox
    Friend WithEvents Aclass15pic As System.Windows.Forms.PictureBox
    Friend WithEvents Aclass14pic As System.Windows.Forms.PictureBox
    Friend WithEvents Aclass13pic As System.Windows.Forms.PictureBox
    Friend WithEvents Aclass12pic As System.Windows.Forms.PictureBox
    Friend WithEvents Aclass11pic As System.Windows.Forms.PictureBox
    Friend WithEvents Aclass10pic As System.Windows.Forms.PictureBox
    Friend WithEvents Aclass9pic As System.Windows.Forms.PictureBox
    Friend WithEvents Aclass8pic As System.Windows.Forms.PictureBox
    Friend WithEvents Aclass7pic As System.Windows.Forms.PictureBox
    Friend WithEvents Aclass6pic As System.Windows.Forms.PictureBox
    Friend WithEvents Aclass5pic As System.Windows.Forms.PictureBox
    Friend WithEvents Aclass4pic As System.Windows.Forms.PictureBox
    Friend WithEvents Aclass3pic As System.Windows.Forms.PictureBox
    Friend WithEvents Aclass2pic As System.Windows.Forms.PictureBox
    Friend WithEvents Aclass1pic As System.Windows.Forms.PictureBox
    Friend WithEvents CheckedListBox1 As System.Windows.Forms.CheckedListBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewButtonColumn2 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewButtonColumn3 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewButtonColumn4 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewButtonColumn5 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewButtonColumn6 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewButtonColumn7 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewButtonColumn8 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewButtonColumn9 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewButtonColumn10 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewButtonColumn11 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewButtonColumn12 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewButtonColumn13 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewButtonColumn14 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewButtonColumn15 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewButtonColumn16 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewButtonColumn17 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewButtonColumn18 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents divi As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
