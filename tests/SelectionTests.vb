''' <summary>
''' The selection jobs, through the form's handlers in the order a user clicks them, on a tree the
''' tests write (see Helpers.WriteTree).
''' </summary>
Public Class SelectionTests
    ''' <summary>A form on a new tree, with get_dlc clicked and every load case checked.</summary>
    Private Shared Function NewForm(Optional root As String = Nothing) As binary2bianry
        ' With no root given, a default tree of two load cases is written.
        If root Is Nothing Then
            root = NewFolder()
            WriteTree(root)
        End If
        Dim form As New binary2bianry
        form.txt_dir_in.Text = root
        Click(form, "btn_get_dlc_Click")
        For i = 0 To form.list_dlc.Items.Count - 1
            form.list_dlc.SetItemChecked(i, True)
        Next
        Return form
    End Function

    ''' <summary>Clicks get_data_group, checks only the named group and clicks get_variable.</summary>
    Private Shared Sub ChooseGroup(form As binary2bianry, group As String)
        Click(form, "btn_dg_Click")
        ' Items are matched by their text, so a name that matches nothing, such as "none", leaves
        ' every item unchecked.
        For i = 0 To form.list_dg.Items.Count - 1
            form.list_dg.SetItemChecked(i, form.list_dg.Items(i).ToString() = group)
        Next
        Click(form, "btn_variable_Click")
    End Sub

    Private Shared Function Items(list As CheckedListBox) As String()
        Return list.Items.Cast(Of Object).Select(Function(x) x.ToString()).ToArray()
    End Function

    Private Shared Function Column(grid As DataGridView, cell As Integer) As String()
        ' CStr turns an empty cell into Nothing, which the asserts compare against directly.
        Return grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(cell).Value)).ToArray()
    End Function

    <Fact>
    Sub FolderButtonsPutTheChosenFolderInTheirBoxes()
        Dim chosen As String = NewFolder()
        Using form As New binary2bianry
            ' Each tuple pairs a handler with the folder dialog component it opens and the text
            ' box that should receive the path.
            For Each pair In {Tuple.Create("btn_dir_in_Click", form.folder_in, form.txt_dir_in), Tuple.Create("btn_dir_out_Click", form.folder_out, form.txt_dir_out)}
                ' The path is set on the component before the dialog closes with OK, so the
                ' handler finds it when ShowDialog returns.
                Dim accept As Action(Of Form) = Sub(dialog)
                                                    pair.Item2.SelectedPath = chosen
                                                    dialog.DialogResult = DialogResult.OK
                                                End Sub
                Assert.Equal(1, Answering(Sub() Click(form, pair.Item1), accept))
                Assert.Equal(chosen, pair.Item3.Text)
            Next
        End Using
    End Sub

    <Fact>
    Sub GetDlcAndGetDataGroupListLoadCasesAndGroups()
        Using form As binary2bianry = NewForm()
            ' Sorted, because the order of directory enumeration is not fixed.
            Assert.Equal({"dlc1", "dlc2"}, Items(form.list_dlc).OrderBy(Function(x) x))
            ' Only the first checked load case is read; .%37 and .%47 are skipped.
            form.list_dlc.SetItemChecked(0, False)
            ' With dlc1 unchecked, the groups come from dlc2.
            Click(form, "btn_dg_Click")
            Assert.Equal({"Rotating hub loads", "Tower member loads - local coordinates"}, Items(form.list_dg).OrderBy(Function(x) x))
        End Using
    End Sub

    <Fact>
    Sub GetVariableListsVariablesAndTheSectionsOfAThreeDimensionalGroup()
        Using form As binary2bianry = NewForm()
            ChooseGroup(form, "Rotating hub loads")
            Assert.Equal({"Hub Mx", "Rotor speed", "Hub height"}, Items(form.list_variable))
            Assert.Empty(form.list_section.Items)
            ' The header's second unit code, A/T, is expected to appear as deg/s at (0, 2) of
            ' var_unit.
            Assert.Equal("deg/s", CType(Field(form, "var_unit"), String(,))(0, 2))
            ChooseGroup(form, "Tower member loads - local coordinates")
            Assert.Equal({"Mx", "My", "Fz"}, Items(form.list_variable))
            Assert.Equal({"Mbr 1 End 1", "Mbr 1 End 2", "Mbr 2 End 1"}, Items(form.list_section))
            ChooseGroup(form, "none")
            Assert.Empty(form.list_variable.Items)
            Assert.Empty(form.list_section.Items)
        End Using
    End Sub

    <Fact>
    Sub GetVariableParsesNamesAndUnquotedSectionsAsTheEditionSays()
        Dim root As String = NewFolder()
        Dim folder As String = Path.Combine(root, "dlc1", "run1")
        Directory.CreateDirectory(folder)
        WriteGroup(folder, "run1", "23", "Blade 1 Loads: Principal axes", {"Mx", "My"}, "FL FL", "AXIVAL" & vbTab & "0" & vbTab & "10" & vbTab & "20", 0)
        ' Group 23 lists its sections with tabs and group 24 with spaces, and neither quotes them.
        WriteGroup(folder, "run1", "24", "Blade 2 Loads: Principal axes", {"Mx", "My"}, "FL FL", "AXIVAL 0 10 20", 0)
        ' Names parted by two spaces, quoted and not.
        For Each pair In {Tuple.Create("23", "'Mx'  'My'"), Tuple.Create("24", "Mx  My  ")}
            Dim header As String = Path.Combine(folder, "run1.%" & pair.Item1)
            ' Index 10 is the VARIAB line of the header that WriteGroup lays out.
            File.WriteAllLines(header, File.ReadAllLines(header).Select(Function(line, i) If(i = 10, "VARIAB" & vbTab & pair.Item2, line)))
        Next
        Using form As binary2bianry = NewForm(root)
            ' Edition 4.8 reads the quoted names and 4.6 the unquoted ones with trailing spaces;
            ' both must give the same lists.
            form.rbtn_v48.Checked = True
            ChooseGroup(form, "Blade 1 Loads: Principal axes")
            Assert.Equal({"Mx", "My"}, Items(form.list_variable))
            Assert.Equal({"0", "10", "20"}, Items(form.list_section))
            form.rbtn_v46.Checked = True
            ChooseGroup(form, "Blade 2 Loads: Principal axes")
            Assert.Equal({"Mx", "My"}, Items(form.list_variable))
            Assert.Equal({"0", "10", "20"}, Items(form.list_section))
        End Using
    End Sub

    <Fact>
    Sub AllButtonsCheckEveryItem()
        Using form As binary2bianry = NewForm()
            ChooseGroup(form, "Tower member loads - local coordinates")
            Click(form, "btn_all_var_Click")
            Click(form, "btn_all_section_Click")
            Assert.Equal(3, form.list_variable.CheckedItems.Count)
            Assert.Equal(3, form.list_section.CheckedItems.Count)
        End Using
    End Sub

    <Fact>
    Sub EditVariableMakesOneRowPerCheckedVariable()
        Using form As binary2bianry = NewForm()
            ChooseGroup(form, "Rotating hub loads")
            form.list_variable.SetItemChecked(0, True)
            form.list_variable.SetItemChecked(2, True)
            Click(form, "btn_edit_variable_Click")
            ' Row 1 is Hub height, the second checked variable. Its columns hold name, multiplier
            ' 1, unit m, and the name twice more.
            Assert.Equal({"Hub height", "1", "m", "Hub height", "Hub height"}, Enumerable.Range(1, 5).Select(Function(c) CStr(form.data_grid.Rows(1).Cells(c).Value)))
            Assert.Equal({"1", "2"}, Column(form.data_grid, 0))
            ' Hub Mx's unit code FL is expected to be shown as kNm.
            Assert.Equal({"kNm", "m"}, Column(form.data_grid, 3))
        End Using
    End Sub

    <Fact>
    Sub SubmitAddsOneChannelPerVariableAndSectionAndClearStartsAgain()
        Using form As binary2bianry = NewForm()
            ChooseGroup(form, "Tower member loads - local coordinates")
            form.list_variable.SetItemChecked(0, True)
            form.list_variable.SetItemChecked(1, True)
            form.list_section.SetItemChecked(0, True)
            form.list_section.SetItemChecked(2, True)
            Click(form, "btn_edit_variable_Click")
            Click(form, "btn_submit_variable_Click")
            ' Sections 1 and 3 are checked, and the channels run section by section, variables
            ' inside.
            Assert.Equal({"Mx,N1", "My,N1", "Mx,N3", "My,N3"}, Column(form.out_dg, 1))
            Assert.Equal({"Mbr 1 End 1", "Mbr 1 End 1", "Mbr 2 End 1", "Mbr 2 End 1"}, Column(form.out_dg, 5))
            ' Column 6 joins the variable name, ",S" and the section's name.
            Assert.Equal("My,SMbr 2 End 1", form.out_dg.Rows(3).Cells(6).Value)

            ChooseGroup(form, "Rotating hub loads")
            Click(form, "btn_all_var_Click")
            Click(form, "btn_edit_variable_Click")
            Click(form, "btn_submit_variable_Click")
            ' Numbering goes on from 4 for the second group rather than restarting.
            Assert.Equal({"1", "2", "3", "4", "5", "6", "7"}, Column(form.out_dg, 0))
            ' A 2-D group has no section, so its section cell stays empty.
            Assert.Equal({"Hub Mx", Nothing}, {form.out_dg.Rows(4).Cells(1).Value, form.out_dg.Rows(4).Cells(5).Value})

            Click(form, "btn_clear_submitted_Click")
            Assert.Equal(0, form.out_dg.Rows.Count)
            ' Clearing empties only the submitted list. The edit grid still holds the three hub
            ' variables, so submitting again adds them numbered from 1.
            Click(form, "btn_submit_variable_Click")
            Assert.Equal({"1", "2", "3"}, Column(form.out_dg, 0))
        End Using
    End Sub
End Class
