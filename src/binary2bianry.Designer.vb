<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class binary2bianry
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
        Me.folder_in = New System.Windows.Forms.FolderBrowserDialog()
        Me.folder_out = New System.Windows.Forms.FolderBrowserDialog()
        Me.btn_get_dlc = New System.Windows.Forms.Button()
        Me.list_dlc = New System.Windows.Forms.CheckedListBox()
        Me.txt_dir_out = New System.Windows.Forms.TextBox()
        Me.btn_dir_out = New System.Windows.Forms.Button()
        Me.txt_dir_in = New System.Windows.Forms.TextBox()
        Me.btn_dir_in = New System.Windows.Forms.Button()
        Me.list_dg = New System.Windows.Forms.CheckedListBox()
        Me.btn_dg = New System.Windows.Forms.Button()
        Me.list_variable = New System.Windows.Forms.CheckedListBox()
        Me.list_section = New System.Windows.Forms.CheckedListBox()
        Me.btn_variable = New System.Windows.Forms.Button()
        Me.data_grid = New System.Windows.Forms.DataGridView()
        Me.No_dg = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Oname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.multiplier = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.unit_dg = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.variables_dg = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.description = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btn_edit_variable = New System.Windows.Forms.Button()
        Me.out_dg = New System.Windows.Forms.DataGridView()
        Me.btn_submit_variable = New System.Windows.Forms.Button()
        Me.btn_clear_submitted = New System.Windows.Forms.Button()
        Me.btn_run = New System.Windows.Forms.Button()
        Me.rbtn_FB = New System.Windows.Forms.RadioButton()
        Me.rbtn_FA = New System.Windows.Forms.RadioButton()
        Me.rbtn_BA = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btn_all_section = New System.Windows.Forms.Button()
        Me.btn_all_var = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.N_ud = New System.Windows.Forms.NumericUpDown()
        Me.g5 = New System.Windows.Forms.GroupBox()
        Me.btn_rii = New System.Windows.Forms.Button()
        Me.lb_record = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.rbtn_v48 = New System.Windows.Forms.RadioButton()
        Me.rbtn_v46 = New System.Windows.Forms.RadioButton()
        Me.N_dgout = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.name_dgout = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mult_dgout = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.unit_dgout = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.var_dgout = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.section_dgout = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.descr_dgout = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.data_grid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.out_dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.N_ud, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.g5.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn_get_dlc
        '
        Me.btn_get_dlc.Location = New System.Drawing.Point(6, 17)
        Me.btn_get_dlc.Name = "btn_get_dlc"
        Me.btn_get_dlc.Size = New System.Drawing.Size(98, 21)
        Me.btn_get_dlc.TabIndex = 23
        Me.btn_get_dlc.Text = "get_dlc"
        Me.btn_get_dlc.UseVisualStyleBackColor = True
        '
        'list_dlc
        '
        Me.list_dlc.CheckOnClick = True
        Me.list_dlc.Font = New System.Drawing.Font("Microsoft YaHei", 7.5!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.list_dlc.FormattingEnabled = True
        Me.list_dlc.HorizontalScrollbar = True
        Me.list_dlc.Location = New System.Drawing.Point(6, 44)
        Me.list_dlc.Name = "list_dlc"
        Me.list_dlc.ScrollAlwaysVisible = True
        Me.list_dlc.Size = New System.Drawing.Size(98, 180)
        Me.list_dlc.TabIndex = 22
        '
        'txt_dir_out
        '
        Me.txt_dir_out.Font = New System.Drawing.Font("Microsoft YaHei", 6.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txt_dir_out.Location = New System.Drawing.Point(79, 47)
        Me.txt_dir_out.Name = "txt_dir_out"
        Me.txt_dir_out.Size = New System.Drawing.Size(202, 19)
        Me.txt_dir_out.TabIndex = 21
        Me.txt_dir_out.Text = "\\fileserver.example\projects\turbine_model"
        '
        'btn_dir_out
        '
        Me.btn_dir_out.Location = New System.Drawing.Point(9, 45)
        Me.btn_dir_out.Name = "btn_dir_out"
        Me.btn_dir_out.Size = New System.Drawing.Size(64, 23)
        Me.btn_dir_out.TabIndex = 20
        Me.btn_dir_out.Text = "dir_out"
        Me.btn_dir_out.UseVisualStyleBackColor = True
        '
        'txt_dir_in
        '
        Me.txt_dir_in.Font = New System.Drawing.Font("Microsoft YaHei", 6.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txt_dir_in.Location = New System.Drawing.Point(79, 18)
        Me.txt_dir_in.Name = "txt_dir_in"
        Me.txt_dir_in.Size = New System.Drawing.Size(202, 19)
        Me.txt_dir_in.TabIndex = 19
        Me.txt_dir_in.Text = "\\fileserver.example\projects\turbine_model\run_soft"
        '
        'btn_dir_in
        '
        Me.btn_dir_in.Location = New System.Drawing.Point(9, 16)
        Me.btn_dir_in.Name = "btn_dir_in"
        Me.btn_dir_in.Size = New System.Drawing.Size(64, 23)
        Me.btn_dir_in.TabIndex = 18
        Me.btn_dir_in.Text = "dir_in"
        Me.btn_dir_in.UseVisualStyleBackColor = True
        '
        'list_dg
        '
        Me.list_dg.CheckOnClick = True
        Me.list_dg.Font = New System.Drawing.Font("Microsoft YaHei", 7.5!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.list_dg.FormattingEnabled = True
        Me.list_dg.HorizontalScrollbar = True
        Me.list_dg.Location = New System.Drawing.Point(122, 44)
        Me.list_dg.Margin = New System.Windows.Forms.Padding(2)
        Me.list_dg.Name = "list_dg"
        Me.list_dg.ScrollAlwaysVisible = True
        Me.list_dg.Size = New System.Drawing.Size(156, 180)
        Me.list_dg.TabIndex = 24
        '
        'btn_dg
        '
        Me.btn_dg.Location = New System.Drawing.Point(122, 17)
        Me.btn_dg.Margin = New System.Windows.Forms.Padding(2)
        Me.btn_dg.Name = "btn_dg"
        Me.btn_dg.Size = New System.Drawing.Size(102, 23)
        Me.btn_dg.TabIndex = 25
        Me.btn_dg.Text = "get_data_group"
        Me.btn_dg.UseVisualStyleBackColor = True
        '
        'list_variable
        '
        Me.list_variable.CheckOnClick = True
        Me.list_variable.Font = New System.Drawing.Font("Microsoft YaHei", 7.5!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.list_variable.FormattingEnabled = True
        Me.list_variable.HorizontalScrollbar = True
        Me.list_variable.Location = New System.Drawing.Point(7, 49)
        Me.list_variable.Name = "list_variable"
        Me.list_variable.ScrollAlwaysVisible = True
        Me.list_variable.Size = New System.Drawing.Size(154, 196)
        Me.list_variable.TabIndex = 26
        '
        'list_section
        '
        Me.list_section.CheckOnClick = True
        Me.list_section.Font = New System.Drawing.Font("Microsoft YaHei", 7.5!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.list_section.FormattingEnabled = True
        Me.list_section.HorizontalScrollbar = True
        Me.list_section.Location = New System.Drawing.Point(178, 49)
        Me.list_section.Name = "list_section"
        Me.list_section.ScrollAlwaysVisible = True
        Me.list_section.Size = New System.Drawing.Size(101, 196)
        Me.list_section.TabIndex = 27
        '
        'btn_variable
        '
        Me.btn_variable.Location = New System.Drawing.Point(7, 17)
        Me.btn_variable.Name = "btn_variable"
        Me.btn_variable.Size = New System.Drawing.Size(91, 23)
        Me.btn_variable.TabIndex = 28
        Me.btn_variable.Text = "get_variable"
        Me.btn_variable.UseVisualStyleBackColor = True
        '
        'data_grid
        '
        Me.data_grid.AllowUserToAddRows = False
        Me.data_grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.data_grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.No_dg, Me.Oname, Me.multiplier, Me.unit_dg, Me.variables_dg, Me.description})
        Me.data_grid.GridColor = System.Drawing.SystemColors.Desktop
        Me.data_grid.Location = New System.Drawing.Point(8, 46)
        Me.data_grid.Name = "data_grid"
        Me.data_grid.RowHeadersVisible = False
        Me.data_grid.RowTemplate.Height = 23
        Me.data_grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.data_grid.Size = New System.Drawing.Size(475, 206)
        Me.data_grid.TabIndex = 29
        '
        'No_dg
        '
        Me.No_dg.HeaderText = "No."
        Me.No_dg.Name = "No_dg"
        Me.No_dg.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.No_dg.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.No_dg.Width = 50
        '
        'Oname
        '
        Me.Oname.HeaderText = "Out_name"
        Me.Oname.Name = "Oname"
        Me.Oname.Width = 80
        '
        'multiplier
        '
        Me.multiplier.HeaderText = "Multiplier"
        Me.multiplier.Name = "multiplier"
        Me.multiplier.Width = 60
        '
        'unit_dg
        '
        Me.unit_dg.HeaderText = "Unit"
        Me.unit_dg.Name = "unit_dg"
        Me.unit_dg.Width = 50
        '
        'variables_dg
        '
        Me.variables_dg.HeaderText = "Variables"
        Me.variables_dg.MaxDropDownItems = 50
        Me.variables_dg.Name = "variables_dg"
        '
        'description
        '
        Me.description.HeaderText = "Description"
        Me.description.Name = "description"
        Me.description.Width = 130
        '
        'btn_edit_variable
        '
        Me.btn_edit_variable.Location = New System.Drawing.Point(8, 17)
        Me.btn_edit_variable.Name = "btn_edit_variable"
        Me.btn_edit_variable.Size = New System.Drawing.Size(97, 23)
        Me.btn_edit_variable.TabIndex = 30
        Me.btn_edit_variable.Text = "edit_variable"
        Me.btn_edit_variable.UseVisualStyleBackColor = True
        '
        'out_dg
        '
        Me.out_dg.AllowUserToAddRows = False
        Me.out_dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.out_dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.N_dgout, Me.name_dgout, Me.mult_dgout, Me.unit_dgout, Me.var_dgout, Me.section_dgout, Me.descr_dgout})
        Me.out_dg.Location = New System.Drawing.Point(7, 44)
        Me.out_dg.Name = "out_dg"
        Me.out_dg.ReadOnly = True
        Me.out_dg.RowHeadersVisible = False
        Me.out_dg.RowTemplate.Height = 23
        Me.out_dg.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.out_dg.Size = New System.Drawing.Size(476, 227)
        Me.out_dg.TabIndex = 31
        '
        'btn_submit_variable
        '
        Me.btn_submit_variable.Location = New System.Drawing.Point(7, 15)
        Me.btn_submit_variable.Name = "btn_submit_variable"
        Me.btn_submit_variable.Size = New System.Drawing.Size(118, 23)
        Me.btn_submit_variable.TabIndex = 32
        Me.btn_submit_variable.Text = "submit_variable"
        Me.btn_submit_variable.UseVisualStyleBackColor = True
        '
        'btn_clear_submitted
        '
        Me.btn_clear_submitted.Location = New System.Drawing.Point(151, 15)
        Me.btn_clear_submitted.Name = "btn_clear_submitted"
        Me.btn_clear_submitted.Size = New System.Drawing.Size(111, 23)
        Me.btn_clear_submitted.TabIndex = 33
        Me.btn_clear_submitted.Text = "clear_submitted"
        Me.btn_clear_submitted.UseVisualStyleBackColor = True
        '
        'btn_run
        '
        Me.btn_run.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_run.Location = New System.Drawing.Point(339, 542)
        Me.btn_run.Name = "btn_run"
        Me.btn_run.Size = New System.Drawing.Size(133, 34)
        Me.btn_run.TabIndex = 34
        Me.btn_run.Text = "run"
        Me.btn_run.UseVisualStyleBackColor = True
        '
        'rbtn_FB
        '
        Me.rbtn_FB.AutoSize = True
        Me.rbtn_FB.Location = New System.Drawing.Point(175, 74)
        Me.rbtn_FB.Name = "rbtn_FB"
        Me.rbtn_FB.Size = New System.Drawing.Size(77, 18)
        Me.rbtn_FB.TabIndex = 35
        Me.rbtn_FB.Text = "FLEX_bianry"
        Me.rbtn_FB.UseVisualStyleBackColor = True
        '
        'rbtn_FA
        '
        Me.rbtn_FA.AutoSize = True
        Me.rbtn_FA.Checked = True
        Me.rbtn_FA.Location = New System.Drawing.Point(9, 74)
        Me.rbtn_FA.Name = "rbtn_FA"
        Me.rbtn_FA.Size = New System.Drawing.Size(64, 18)
        Me.rbtn_FA.TabIndex = 36
        Me.rbtn_FA.TabStop = True
        Me.rbtn_FA.Text = "FLEX_asc"
        Me.rbtn_FA.UseVisualStyleBackColor = True
        '
        'rbtn_BA
        '
        Me.rbtn_BA.AutoSize = True
        Me.rbtn_BA.Location = New System.Drawing.Point(86, 74)
        Me.rbtn_BA.Name = "rbtn_BA"
        Me.rbtn_BA.Size = New System.Drawing.Size(73, 18)
        Me.rbtn_BA.TabIndex = 37
        Me.rbtn_BA.Text = "Bladed_asc"
        Me.rbtn_BA.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbtn_BA)
        Me.GroupBox1.Controls.Add(Me.rbtn_FA)
        Me.GroupBox1.Controls.Add(Me.rbtn_FB)
        Me.GroupBox1.Controls.Add(Me.txt_dir_out)
        Me.GroupBox1.Controls.Add(Me.btn_dir_out)
        Me.GroupBox1.Controls.Add(Me.txt_dir_in)
        Me.GroupBox1.Controls.Add(Me.btn_dir_in)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft YaHei", 6.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(3, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(289, 95)
        Me.GroupBox1.TabIndex = 38
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "In and Out"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btn_dg)
        Me.GroupBox2.Controls.Add(Me.list_dg)
        Me.GroupBox2.Controls.Add(Me.btn_get_dlc)
        Me.GroupBox2.Controls.Add(Me.list_dlc)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft YaHei", 6.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(3, 128)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(288, 231)
        Me.GroupBox2.TabIndex = 39
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "DLC and Datagroup"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btn_all_section)
        Me.GroupBox3.Controls.Add(Me.btn_all_var)
        Me.GroupBox3.Controls.Add(Me.btn_variable)
        Me.GroupBox3.Controls.Add(Me.list_section)
        Me.GroupBox3.Controls.Add(Me.list_variable)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft YaHei", 6.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(3, 365)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(288, 251)
        Me.GroupBox3.TabIndex = 40
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Variable and Section"
        '
        'btn_all_section
        '
        Me.btn_all_section.Location = New System.Drawing.Point(191, 17)
        Me.btn_all_section.Name = "btn_all_section"
        Me.btn_all_section.Size = New System.Drawing.Size(75, 23)
        Me.btn_all_section.TabIndex = 30
        Me.btn_all_section.Text = "all_sections"
        Me.btn_all_section.UseVisualStyleBackColor = True
        '
        'btn_all_var
        '
        Me.btn_all_var.Location = New System.Drawing.Point(109, 17)
        Me.btn_all_var.Name = "btn_all_var"
        Me.btn_all_var.Size = New System.Drawing.Size(75, 23)
        Me.btn_all_var.TabIndex = 29
        Me.btn_all_var.Text = "all_variables"
        Me.btn_all_var.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.N_ud)
        Me.GroupBox4.Controls.Add(Me.btn_edit_variable)
        Me.GroupBox4.Controls.Add(Me.data_grid)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft YaHei", 6.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(297, 0)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(490, 259)
        Me.GroupBox4.TabIndex = 41
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Edit"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(231, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 14)
        Me.Label1.TabIndex = 32
        Me.Label1.Text = "Output_interval"
        '
        'N_ud
        '
        Me.N_ud.Location = New System.Drawing.Point(310, 18)
        Me.N_ud.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.N_ud.Name = "N_ud"
        Me.N_ud.ReadOnly = True
        Me.N_ud.Size = New System.Drawing.Size(43, 19)
        Me.N_ud.TabIndex = 31
        Me.N_ud.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'g5
        '
        Me.g5.Controls.Add(Me.btn_clear_submitted)
        Me.g5.Controls.Add(Me.btn_submit_variable)
        Me.g5.Controls.Add(Me.out_dg)
        Me.g5.Font = New System.Drawing.Font("Microsoft YaHei", 6.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.g5.Location = New System.Drawing.Point(297, 265)
        Me.g5.Name = "g5"
        Me.g5.Size = New System.Drawing.Size(490, 278)
        Me.g5.TabIndex = 42
        Me.g5.TabStop = False
        Me.g5.Text = "Uploading"
        '
        'btn_rii
        '
        Me.btn_rii.Font = New System.Drawing.Font("Microsoft YaHei", 6.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_rii.Location = New System.Drawing.Point(491, 549)
        Me.btn_rii.Name = "btn_rii"
        Me.btn_rii.Size = New System.Drawing.Size(130, 22)
        Me.btn_rii.TabIndex = 192
        Me.btn_rii.Text = "Record_input_information"
        Me.btn_rii.UseVisualStyleBackColor = True
        '
        'lb_record
        '
        Me.lb_record.AutoSize = True
        Me.lb_record.Font = New System.Drawing.Font("Microsoft YaHei", 6.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lb_record.Location = New System.Drawing.Point(627, 549)
        Me.lb_record.Name = "lb_record"
        Me.lb_record.Size = New System.Drawing.Size(35, 14)
        Me.lb_record.TabIndex = 193
        Me.lb_record.Text = "record"
        Me.lb_record.Visible = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.rbtn_v48)
        Me.GroupBox5.Controls.Add(Me.rbtn_v46)
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft YaHei", 7.5!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(3, 94)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(287, 34)
        Me.GroupBox5.TabIndex = 194
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Bladed_edition"
        '
        'rbtn_v48
        '
        Me.rbtn_v48.AutoSize = True
        Me.rbtn_v48.Font = New System.Drawing.Font("Microsoft YaHei", 6.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.rbtn_v48.Location = New System.Drawing.Point(175, 12)
        Me.rbtn_v48.Name = "rbtn_v48"
        Me.rbtn_v48.Size = New System.Drawing.Size(37, 18)
        Me.rbtn_v48.TabIndex = 1
        Me.rbtn_v48.Text = "4.8"
        Me.rbtn_v48.UseVisualStyleBackColor = True
        '
        'rbtn_v46
        '
        Me.rbtn_v46.AutoSize = True
        Me.rbtn_v46.Checked = True
        Me.rbtn_v46.Font = New System.Drawing.Font("Microsoft YaHei", 6.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.rbtn_v46.Location = New System.Drawing.Point(86, 12)
        Me.rbtn_v46.Name = "rbtn_v46"
        Me.rbtn_v46.Size = New System.Drawing.Size(37, 18)
        Me.rbtn_v46.TabIndex = 0
        Me.rbtn_v46.TabStop = True
        Me.rbtn_v46.Text = "4.6"
        Me.rbtn_v46.UseVisualStyleBackColor = True
        '
        'N_dgout
        '
        Me.N_dgout.HeaderText = "No."
        Me.N_dgout.Name = "N_dgout"
        Me.N_dgout.ReadOnly = True
        Me.N_dgout.Width = 40
        '
        'name_dgout
        '
        Me.name_dgout.HeaderText = "Name"
        Me.name_dgout.Name = "name_dgout"
        Me.name_dgout.ReadOnly = True
        Me.name_dgout.Width = 80
        '
        'mult_dgout
        '
        Me.mult_dgout.HeaderText = "Mutiplier"
        Me.mult_dgout.Name = "mult_dgout"
        Me.mult_dgout.ReadOnly = True
        Me.mult_dgout.Width = 50
        '
        'unit_dgout
        '
        Me.unit_dgout.HeaderText = "Unit"
        Me.unit_dgout.Name = "unit_dgout"
        Me.unit_dgout.ReadOnly = True
        Me.unit_dgout.Width = 60
        '
        'var_dgout
        '
        Me.var_dgout.HeaderText = "Variables"
        Me.var_dgout.Name = "var_dgout"
        Me.var_dgout.ReadOnly = True
        Me.var_dgout.Width = 80
        '
        'section_dgout
        '
        Me.section_dgout.HeaderText = "Section"
        Me.section_dgout.Name = "section_dgout"
        Me.section_dgout.ReadOnly = True
        Me.section_dgout.Width = 60
        '
        'descr_dgout
        '
        Me.descr_dgout.HeaderText = "Description"
        Me.descr_dgout.Name = "descr_dgout"
        Me.descr_dgout.ReadOnly = True
        '
        'binary2bianry
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(993, 623)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.btn_rii)
        Me.Controls.Add(Me.lb_record)
        Me.Controls.Add(Me.g5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btn_run)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "binary2bianry"
        Me.Text = "data_exchange_V1.1"
        CType(Me.data_grid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.out_dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.N_ud, System.ComponentModel.ISupportInitialize).EndInit()
        Me.g5.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents folder_in As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents folder_out As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents btn_get_dlc As System.Windows.Forms.Button
    Friend WithEvents list_dlc As System.Windows.Forms.CheckedListBox
    Friend WithEvents txt_dir_out As System.Windows.Forms.TextBox
    Friend WithEvents btn_dir_out As System.Windows.Forms.Button
    Friend WithEvents txt_dir_in As System.Windows.Forms.TextBox
    Friend WithEvents btn_dir_in As System.Windows.Forms.Button
    Friend WithEvents list_dg As System.Windows.Forms.CheckedListBox
    Friend WithEvents btn_dg As System.Windows.Forms.Button
    Friend WithEvents list_variable As System.Windows.Forms.CheckedListBox
    Friend WithEvents list_section As System.Windows.Forms.CheckedListBox
    Friend WithEvents btn_variable As System.Windows.Forms.Button
    Friend WithEvents data_grid As System.Windows.Forms.DataGridView
    Friend WithEvents btn_edit_variable As System.Windows.Forms.Button
    Friend WithEvents out_dg As System.Windows.Forms.DataGridView
    Friend WithEvents btn_submit_variable As System.Windows.Forms.Button
    Friend WithEvents btn_clear_submitted As System.Windows.Forms.Button
    Friend WithEvents btn_run As System.Windows.Forms.Button
    Friend WithEvents No_dg As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Oname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents multiplier As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents unit_dg As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents variables_dg As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents description As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rbtn_FB As System.Windows.Forms.RadioButton
    Friend WithEvents rbtn_FA As System.Windows.Forms.RadioButton
    Friend WithEvents rbtn_BA As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents g5 As System.Windows.Forms.GroupBox
    Friend WithEvents btn_all_var As System.Windows.Forms.Button
    Friend WithEvents btn_all_section As System.Windows.Forms.Button
    Friend WithEvents N_ud As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btn_rii As System.Windows.Forms.Button
    Friend WithEvents lb_record As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtn_v48 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtn_v46 As System.Windows.Forms.RadioButton
    Friend WithEvents N_dgout As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents name_dgout As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mult_dgout As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents unit_dgout As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents var_dgout As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents section_dgout As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents descr_dgout As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
