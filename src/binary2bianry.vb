' A Windows form that reads result files from the run subfolders of an input folder and passes
' them to reader and writer modules that produce binary or asc output. The user works through the
' buttons in order. First list the input subfolders. Then read the data-group names from the first
' run of the first checked subfolder. Then load the variables and sections of one data-group file,
' edit channels in data_grid, and submit them to out_dg. Each submit appends to the 1-based
' parallel ex_ arrays, which hold each channel's name, ex_mult value, units, variable and section
' positions, description and source file extension. The run button walks every run folder of every
' checked subfolder, matches files by those extensions and hands the arrays to the readers and
' writers picked by the radio buttons.
Imports System.IO
Public Class binary2bianry
    ''' <summary>
    ''' Passed to the license check at load, together with enable_index.
    ''' </summary>
    Dim str_version As String = "1.1"

    ''' <summary>
    ''' Set by the license check; if it is still 0 after the check, the form closes before anything
    ''' else runs.
    ''' </summary>
    Dim enable_index As Integer = 0

    ''' <summary>
    ''' Running count of channels submitted to out_dg and the last used channel number, so each
    ''' submit numbers its new rows from ex_channel + 1; the clear button resets it to 0.
    ''' </summary>
    Dim ex_channel As Integer = 0
    ''' <summary>
    ''' The ex_ arrays are parallel and 1-based: index k describes row k of out_dg and slot 0 stays
    ''' unused, which is why the run loops start at 1. They grow only on submit and shrink only on
    ''' clear.
    ''' </summary>
    Dim ex_name(0) As String
    Dim ex_mult(0) As String
    ''' <summary>
    ''' Row 0 holds the unit text from the grid, row 1 the value of var_unit(1, n) for the matched
    ''' variable n.
    ''' </summary>
    Dim ex_unit(1, 0) As String
    ''' <summary>
    ''' Row 0 holds how many variables the loaded file listed at submit time, row 1 the channel's
    ''' 1-based position among them.
    ''' </summary>
    Dim ex_variables(1, 0) As String
    ''' <summary>
    ''' Row 0 holds the section count and row 1 the 1-based section index; a channel with no section
    ''' gets 1 and 1.
    ''' </summary>
    Dim ex_sections(1, 0) As String
    Dim ex_desp(0) As String
    ''' <summary>
    ''' Extension, dot included, of the data-group file a channel came from, used at run time to
    ''' find that file in each run folder.
    ''' </summary>
    Dim ex_id(0) As String

    ''' <summary>
    ''' Entry i matches list_variable item i - 1, since slot 0 is skipped when the list is filled.
    ''' </summary>
    Dim var_variables(0) As String
    ''' <summary>
    ''' var_unit(0, i) goes into the edit grid and var_unit(1, i) into ex_unit on submit, both for
    ''' variable i.
    ''' </summary>
    Dim var_unit(1, 0) As String
    ''' <summary>
    ''' Set when a data group is loaded; every channel submitted afterwards is tagged with it.
    ''' </summary>
    Dim var_file_id As String

    ''' <summary>
    ''' Full paths of the kept data-group files, 1-based, so list_dg item i is path_dg(i + 1).
    ''' </summary>
    Dim path_dg(0) As String


    Private Sub binary2bianry_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Nothing past this point runs unless the check leaves enable_index non-zero.
        Call license.process_call_license(str_version, enable_index)
        If enable_index = 0 Then
            Me.Close()
            Exit Sub
        End If
        ' The same two text boxes are later handed to process_write_rii by btn_rii_Click.
        Call recordii.process_read_rii(txt_dir_in, txt_dir_out)
    End Sub


    Private Sub btn_dir_in_Click(sender As Object, e As EventArgs) Handles btn_dir_in.Click
        With folder_in
            .Description = "select the input folder"
            .RootFolder = System.Environment.SpecialFolder.MyComputer
            .ShowNewFolderButton = False
        End With
        If folder_in.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.txt_dir_in.Text = folder_in.SelectedPath
            txt_dir_in.Show()
        End If
    End Sub


    Private Sub btn_dir_out_Click(sender As Object, e As EventArgs) Handles btn_dir_out.Click
        With folder_out
            .Description = "select the output folder"
            .RootFolder = System.Environment.SpecialFolder.MyComputer
            .ShowNewFolderButton = True
        End With
        If folder_out.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.txt_dir_out.Text = folder_out.SelectedPath
            txt_dir_out.Show()
        End If
    End Sub


    Private Sub btn_get_dlc_Click(sender As Object, e As EventArgs) Handles btn_get_dlc.Click
        ' Only immediate subfolders are listed; GetDirectories throws if the box does not hold an
        ' existing folder.
        Dim str_dlc() As String = Directory.GetDirectories(txt_dir_in.Text)

        For i As Integer = 0 To str_dlc.Length - 1
            ' Strips the parent path and its separator to leave the folder name. For example,
            ' "D:\in\dlc12" minus 6 characters gives "dlc12". A trailing separator in the box, as
            ' in a drive root "D:\", is not counted twice.
            str_dlc(i) = str_dlc(i).Remove(0, txt_dir_in.Text.TrimEnd("\"c, "/"c).Length + 1)
        Next
        ' The list is rebuilt each time, so earlier check marks are lost.
        list_dlc.Items.Clear()
        list_dlc.Items.AddRange(str_dlc)
        list_dlc.EndUpdate()

    End Sub

    Private Sub btn_all_var_Click(sender As Object, e As EventArgs) Handles btn_all_var.Click

        If Not list_variable.Items.Count = 0 Then
            For i As Integer = 0 To list_variable.Items.Count - 1
                list_variable.SetItemCheckState(i, CheckState.Checked)
            Next
        End If

    End Sub

    Private Sub btn_all_section_Click(sender As Object, e As EventArgs) Handles btn_all_section.Click
        If Not list_section.Items.Count = 0 Then
            For i As Integer = 0 To list_section.Items.Count - 1
                list_section.SetItemCheckState(i, CheckState.Checked)
            Next
        End If
    End Sub

    Private Sub btn_dg_Click(sender As Object, e As EventArgs) Handles btn_dg.Click
        ' Holds the names shown in list_dg; it is resized once the kept files are known.
        Dim str_dg(0) As String

        ' Only the first checked folder is read, because of the Exit For below, and its names come
        ' from the first run subfolder GetDirectories returns, which must exist.
        For i As Integer = 0 To list_dlc.Items.Count - 1
            If list_dlc.GetItemCheckState(i) = CheckState.Checked Then

                Dim str_run() As String = Directory.GetDirectories(txt_dir_in.Text & "\" & list_dlc.Items(i))

                Dim str_files() As String = Directory.GetFiles(str_run(0))

                ' Reset so slot 0 stays a placeholder and kept paths start at index 1.
                ReDim path_dg(0)

                For j = 0 To str_files.Length - 1
                    ' Keeps files whose extension starts with ".%", except those ending in "37" or
                    ' "47". A file name with no dot makes LastIndexOf return -1 and Substring
                    ' throw.
                    If str_files(j).Substring(str_files(j).LastIndexOf("."), 2) = ".%" Then
                        If Not str_files(j).Substring(str_files(j).Length - 2) = "37" And Not str_files(j).Substring(str_files(j).Length - 2) = "47" Then
                            ' Redimming to the current Length adds exactly one slot for the new
                            ' path.
                            ReDim Preserve path_dg(path_dg.Length)
                            path_dg(path_dg.Length - 1) = str_files(j)
                        End If
                    End If
                Next

                ' One name per kept file: 4 kept files give Length 5 and str_dg(0 To 3); with none
                ' kept the bound is -1 and the list ends up empty.
                ReDim str_dg(path_dg.Length - 2)

                For k = 1 To path_dg.Length - 1
                    ' The name comes from line index 9: everything after its first apostrophe,
                    ' minus the last character, so a line ending in 'Abc' yields Abc.
                    Dim str_txt() As String = File.ReadAllLines(path_dg(k))
                    str_dg(k - 1) = str_txt(9).Substring(str_txt(9).IndexOf("'") + 1)
                    str_dg(k - 1) = str_dg(k - 1).Remove(str_dg(k - 1).Length - 1, 1)
                Next
                list_dg.Items.Clear()
                list_dg.Items.AddRange(str_dg)
                list_dg.EndUpdate()
                Exit For
            End If
        Next

    End Sub

    Private Sub btn_variable_Click(sender As Object, e As EventArgs) Handles btn_variable.Click
        ' 0 means nothing is checked; otherwise it is the checked item's position plus 1, which is
        ' its index in path_dg.
        Dim index_datagroup As Integer
        Dim var_sections(0) As String
        index_datagroup = 0
        If Not list_dg.Items.Count = 0 Then
            For i As Integer = 0 To list_dg.Items.Count - 1
                If list_dg.GetItemCheckState(i) = CheckState.Checked Then
                    index_datagroup = i + 1
                    ' Keeps the extension with its dot, e.g. a path ending in run1.%23 gives .%23.
                    var_file_id = path_dg(index_datagroup).Substring(path_dg(index_datagroup).LastIndexOf("."))
                    Exit For
                End If
            Next
        End If
        If Not index_datagroup = 0 Then
            Dim str_var As String() = File.ReadAllLines(path_dg(index_datagroup))
            Call One_Click_b2b.var_variables.process_var_variables(var_variables, str_var)
            list_variable.Items.Clear()
            For i As Integer = 1 To var_variables.Length - 1
                list_variable.Items.Add(var_variables(i))
            Next
            list_variable.EndUpdate()
            Call One_Click_b2b.var_unit.process_var_unit(var_unit, str_var)

            ReDim var_sections(0)

            ' The number after the first seven characters of line index 7 decides the sections:
            ' only 3 fills the section list, any other value empties it.
            If CInt(str_var(7).Substring(Len("NDIMENS"))) = 3 Then
                ' The same v48 button later picks the v48 readers in btn_run_Click.
                If rbtn_v48.Checked Then
                    Call var_sections_v48.process_var_sections_v48(var_sections, str_var)
                Else
                    Call One_Click_b2b.var_sections.process_var_sections(var_sections, str_var)
                End If
                list_section.Items.Clear()
                For i As Integer = 1 To var_sections.Length - 1
                    list_section.Items.Add(var_sections(i))
                Next
                list_section.EndUpdate()
            Else

                list_section.Items.Clear()
                list_section.EndUpdate()

            End If
        Else
            list_variable.Items.Clear()
            list_variable.EndUpdate()
            list_section.Items.Clear()
            list_section.EndUpdate()
        End If
        ' Emptied on every load so the edit grid only ever holds rows built from the current
        ' variable list.
        data_grid.Rows.Clear()

    End Sub


    Private Sub btn_edit_variable_Click(sender As Object, e As EventArgs) Handles btn_edit_variable.Click
        ' Both arrays are 1-based like var_variables; slot 0 is never filled.
        Dim var_checked(0) As String
        Dim unit_checked(0) As String

        If Not list_variable.Items.Count = 0 Then
            ' Item i - 1 of the list is variable i, so the loop runs 1 to Count to keep both
            ' offsets in step.
            For i As Integer = 1 To list_variable.Items.Count
                If list_variable.GetItemCheckState(i - 1) = CheckState.Checked Then
                    ReDim Preserve var_checked(var_checked.Length)
                    ReDim Preserve unit_checked(unit_checked.Length)
                    var_checked(var_checked.Length - 1) = var_variables(i)
                    unit_checked(unit_checked.Length - 1) = var_unit(0, i)
                End If
            Next

            data_grid.Rows.Clear()
            variables_dg.Items.Clear()
            ' Columns: 0 row number, 1 channel name, 2 the value later stored in ex_mult (starting
            ' at "1"), 3 unit, 4 the source variable in the variables_dg column, 5 description
            ' starting as the variable name.
            For i As Integer = 1 To var_checked.Length - 1
                data_grid.Rows.Add()
                data_grid.Rows(i - 1).Cells(0).Value = i
                data_grid.Rows(i - 1).Cells(1).Value = var_checked(i)
                data_grid.Rows(i - 1).Cells(2).Value = "1"
                data_grid.Rows(i - 1).Cells(3).Value = unit_checked(i)

                variables_dg.Items.Add(var_checked(i))
                data_grid.Rows(i - 1).Cells(4).Value = variables_dg.Items(i - 1)

                data_grid.Rows(i - 1).Cells(5).Value = var_checked(i)
            Next
        End If

    End Sub

    Private Sub btn_submit_variable_Click(sender As Object, e As EventArgs) Handles btn_submit_variable.Click

        ' Rows already in out_dg before this submit; only rows after these are copied into the ex_
        ' arrays below.
        Dim out_variables As Integer = out_dg.Rows.Count
        ' Row 0 holds section names and row 1 their 1-based positions in list_section; column 0 is
        ' a header whose row 1 holds the section count, or 0 when there are no sections.
        Dim sections(1, 0) As String

        If Not data_grid.Rows.Count = 0 Then

            If Not list_section.Items.Count = 0 Then

                sections(1, 0) = list_section.Items.Count
                For i2 As Integer = 0 To list_section.Items.Count - 1
                    If list_section.GetItemCheckState(i2) = CheckState.Checked Then
                        ' Length counts both rows, so Length / 2 is the column count and redimming
                        ' to it adds one column; after two checked sections Length is 6, so the
                        ' next redim to (1, 3) fills column 3.
                        ReDim Preserve sections(1, (sections.Length / 2))

                        sections(0, (sections.Length / 2) - 1) = list_section.Items(i2)
                        sections(1, (sections.Length / 2) - 1) = i2 + 1
                    End If
                Next
            Else

                sections(0, 0) = 0
                sections(1, 0) = 0

            End If

            ' A zero header means list_section is empty, so each edit-grid row becomes one out_dg
            ' row with no section; with sections listed but none checked, the other branch adds
            ' nothing.
            If sections(1, 0) = 0 Then
                ' out_dg.Rows(i3 - 1) is the row just added only while out_dg holds exactly
                ' ex_channel rows before this loop.
                For i3 As Integer = 1 + ex_channel To data_grid.Rows.Count + ex_channel
                    out_dg.Rows.Add()
                    out_dg.Rows(i3 - 1).Cells(0).Value = i3
                    out_dg.Rows(i3 - 1).Cells(1).Value = data_grid.Rows(i3 - 1 - ex_channel).Cells(1).Value
                    out_dg.Rows(i3 - 1).Cells(2).Value = data_grid.Rows(i3 - 1 - ex_channel).Cells(2).Value
                    out_dg.Rows(i3 - 1).Cells(3).Value = data_grid.Rows(i3 - 1 - ex_channel).Cells(3).Value
                    out_dg.Rows(i3 - 1).Cells(4).Value = data_grid.Rows(i3 - 1 - ex_channel).Cells(4).Value
                    out_dg.Rows(i3 - 1).Cells(5).Value = Nothing
                    out_dg.Rows(i3 - 1).Cells(6).Value = data_grid.Rows(i3 - 1 - ex_channel).Cells(5).Value
                Next
                ex_channel = data_grid.Rows.Count + ex_channel
            Else

                ' Each checked section gets its own copy of every edit-grid row, with ",N" and the
                ' section index on the name and ",S" and the section name on the description. E.g.
                ' ex_channel 4, three rows and two sections add rows 5 to 7 and 8 to 10, leaving
                ' ex_channel at 10.
                For i_sec As Integer = 1 To sections.Length / 2 - 1
                    For i3 As Integer = 1 + ex_channel To data_grid.Rows.Count + ex_channel
                        out_dg.Rows.Add()
                        out_dg.Rows(i3 - 1).Cells(0).Value = i3
                        out_dg.Rows(i3 - 1).Cells(1).Value = data_grid.Rows(i3 - 1 - ex_channel).Cells(1).Value & ",N" & sections(1, i_sec)
                        out_dg.Rows(i3 - 1).Cells(2).Value = data_grid.Rows(i3 - 1 - ex_channel).Cells(2).Value
                        out_dg.Rows(i3 - 1).Cells(3).Value = data_grid.Rows(i3 - 1 - ex_channel).Cells(3).Value
                        out_dg.Rows(i3 - 1).Cells(4).Value = data_grid.Rows(i3 - 1 - ex_channel).Cells(4).Value

                        out_dg.Rows(i3 - 1).Cells(5).Value = sections(0, i_sec)
                        out_dg.Rows(i3 - 1).Cells(6).Value = data_grid.Rows(i3 - 1 - ex_channel).Cells(5).Value & ",S" & sections(0, i_sec)
                    Next
                    ' Advanced after each section so the next block is numbered after this one.
                    ex_channel = data_grid.Rows.Count + ex_channel
                Next
            End If


            ' Only this submit's rows are copied; each ex_ array grows to i4 so its index equals
            ' the row's channel number.
            For i4 = out_variables + 1 To ex_channel

                ReDim Preserve ex_name(i4)
                ReDim Preserve ex_mult(i4)
                ReDim Preserve ex_unit(1, i4)
                ReDim Preserve ex_variables(1, i4)
                ReDim Preserve ex_sections(1, i4)
                ReDim Preserve ex_desp(i4)
                ReDim Preserve ex_id(i4)

                ex_name(i4) = out_dg.Rows(i4 - 1).Cells(1).Value
                ex_mult(i4) = out_dg.Rows(i4 - 1).Cells(2).Value
                ex_unit(0, i4) = out_dg.Rows(i4 - 1).Cells(3).Value
                ex_variables(0, i4) = list_variable.Items.Count

                ' The variable is found by matching column 4 text against the current
                ' list_variable, first match winning; with no match ex_unit(1, i4) and
                ' ex_variables(1, i4) stay Nothing.
                For i2 = 1 To list_variable.Items.Count
                    If list_variable.Items(i2 - 1) = out_dg.Rows(i4 - 1).Cells(4).Value Then
                        ex_unit(1, i4) = var_unit(1, i2)
                        ex_variables(1, i4) = i2
                        Exit For
                    End If
                Next
                ' A row without a section name counts as section 1 of 1; otherwise the name is
                ' matched in list_section, first match winning.
                If out_dg.Rows(i4 - 1).Cells(5).Value = Nothing Then
                    ex_sections(0, i4) = 1
                    ex_sections(1, i4) = 1
                Else
                    For i3 As Integer = 1 To list_section.Items.Count
                        If list_section.Items(i3 - 1) = out_dg.Rows(i4 - 1).Cells(5).Value Then
                            ex_sections(0, i4) = list_section.Items.Count
                            ex_sections(1, i4) = i3
                            Exit For
                        End If
                    Next
                End If
                ex_desp(i4) = out_dg.Rows(i4 - 1).Cells(6).Value
                ' Every row of this submit gets the extension of the currently loaded data-group
                ' file.
                ex_id(i4) = var_file_id
            Next

        End If
    End Sub


    Private Sub btn_clear_submitted_Click(sender As Object, e As EventArgs) Handles btn_clear_submitted.Click
        ' Back to single-slot arrays so slot 0 remains the placeholder and the next submit starts
        ' at channel 1.
        ReDim ex_name(0), ex_mult(0), ex_unit(1, 0), ex_variables(1, 0), ex_sections(1, 0), ex_desp(0), ex_id(0)
        ex_channel = 0
        out_dg.Rows.Clear()
    End Sub

    Private Sub btn_run_Click(sender As Object, e As EventArgs) Handles btn_run.Click
        Dim output_folder As String
        Dim out_type As String
        Dim output_interval As Integer

        Dim var_timestep As Single
        Dim value_length_timestep As Integer


        Dim exist_file(0) As String

        output_folder = ""
        out_type = ""
        ' N_ud has a minimum of 1, so the divisions by output_interval below never divide by zero.
        output_interval = CInt(N_ud.Value)

        ' Nothing is written without submitted channels, though the message box still appears.
        If Not out_dg.Rows.Count = 0 Then
            ' process_write_sensor is called for the FB and FA choices only, and out_type stays
            ' empty for FB.
            If rbtn_FB.Checked Then
                output_folder = txt_dir_out.Text & "\result\to_FLEX_binary"
                Call write_sensor.process_write_sensor(output_folder, ex_id, ex_unit, ex_name, ex_desp)
            End If
            If rbtn_FA.Checked Then
                output_folder = txt_dir_out.Text & "\result\to_FLEX_asc"

                Call write_sensor.process_write_sensor(output_folder, ex_id, ex_unit, ex_name, ex_desp)
                out_type = "F"
            End If
            If rbtn_BA.Checked Then
                output_folder = txt_dir_out.Text & "\result\to_Bladed_asc"
                out_type = "B"
            End If

            ' Each checked folder gets a matching folder under output_folder; CreateDirectory also
            ' creates missing parent folders.
            For i As Integer = 0 To list_dlc.Items.Count - 1
                Dim output_dlc As String
                If list_dlc.GetItemCheckState(i) = CheckState.Checked Then
                    output_dlc = output_folder & "\" & list_dlc.Items(i)
                    Directory.CreateDirectory(output_dlc)

                    Dim str_run() As String = Directory.GetDirectories(txt_dir_in.Text & "\" & list_dlc.Items(i))

                    For j As Integer = 0 To str_run.Length - 1
                        ' Mono ends the path with "/run"; the writers take the run name after the last "\".
                        str_run(j) = str_run(j).Replace("/", "\")
                        Dim str_files() As String = Directory.GetFiles(str_run(j))

                        ' For each ex_id slot from 1, the first file in the run with that
                        ' extension is added without its extension. Channels sharing an extension
                        ' each add the same path, so when every extension is found, exist_file(k)
                        ' pairs with ex_id(k).
                        ReDim exist_file(0)
                        For k_exid As Integer = 1 To ex_id.Length - 1
                            For k As Integer = 0 To str_files.Length - 1
                                If str_files(k).Substring(str_files(k).LastIndexOf(".")) = ex_id(k_exid) Then
                                    ReDim Preserve exist_file(exist_file.Length)
                                    exist_file(exist_file.Length - 1) = str_files(k).Remove(str_files(k).LastIndexOf("."), str_files(k).Length - str_files(k).LastIndexOf("."))
                                    Exit For
                                End If
                            Next
                        Next


                        ' The v48 path passes one-slot arrays to its readers, while the other path
                        ' sizes them here from the time step count.
                        If rbtn_v48.Checked Then

                            If rbtn_FB.Checked Then
                                Dim ds(0) As Byte

                                Call binary_data_v48.process_binary_data_v48(ds, exist_file, ex_id, ex_sections, ex_variables, ex_unit, ex_mult, output_interval)

                                Call write_binary.process_write_binary(output_dlc, str_run(j), ex_id, ds)

                                ReDim ds(0)

                            ElseIf rbtn_FA.Checked Or rbtn_BA.Checked Then

                                Dim fds(0, 0) As Single

                                Call asc_data_v48.process_asc_data_v48(fds, exist_file, output_interval, ex_id, ex_sections, ex_variables, ex_unit, ex_mult)
                                Call write_asc_v48.process_write_asc_v48(fds, str_run(j), out_type, ex_id, ex_name, ex_unit, output_dlc)
                                ReDim fds(0, 0)
                            End If
                        Else
                            ' The buffer sizes below depend on the value this call leaves in
                            ' value_length_timestep.
                            Call get_timestep.process_get_timestep(var_timestep, value_length_timestep, exist_file, ex_id, ex_variables, ex_sections)


                            If rbtn_FB.Checked Then
                                ' The size counts ex_id.Length, including slot 0, at 4 bytes each.
                                ' For example, 11 × 6000 × 4 / 2 = 132000 bytes, which gives
                                ' indices 0 to 131999. Rows are steps 0, N, 2N…, so the count rounds up.
                                Dim ds(ex_id.Length * 4 * ((value_length_timestep - 1) \ output_interval + 1) - 1) As Byte

                                Call binary_data.process_binary_data(ds, exist_file, var_timestep, value_length_timestep, ex_id, ex_sections, ex_variables, ex_unit, ex_mult, output_interval)

                                Call write_binary.process_write_binary(output_dlc, str_run(j), ex_id, ds)

                                ReDim ds(0)
                            ElseIf rbtn_FA.Checked Or rbtn_BA.Checked Then
                                ' One row per kept step and one column per ex_id slot, slot 0
                                ' included; e.g. 1001 steps with an interval of 10 give upper
                                ' bound 100, so 101 rows for steps 0, 10, …, 1000.
                                Dim fds((value_length_timestep - 1) \ output_interval, ex_id.Length - 1) As Single

                                Call asc_data.process_asc_data(fds, exist_file, var_timestep, value_length_timestep, ex_id, ex_sections, ex_variables, ex_unit, ex_mult, output_interval)
                                ' fds.GetLength(0) passes that row count to the writer.
                                Call write_asc.process_write_asc(fds, str_run(j), out_type, ex_id, ex_name, ex_unit, fds.GetLength(0), output_dlc)

                                ReDim fds(0, 0)
                            End If

                        End If

                    Next
                End If
            Next
        End If
        MsgBox("done!")
    End Sub
    Private Sub btn_rii_Click(sender As Object, e As EventArgs) Handles btn_rii.Click
        ' Hands both folder boxes and lb_record to recordii, the same boxes the load handler
        ' passes to process_read_rii.
        Call recordii.process_write_rii(txt_dir_in, txt_dir_out, lb_record)
    End Sub

    Private Sub out_dg_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles out_dg.CellContentClick

    End Sub
End Class
