Imports System.Globalization

''' <summary>
''' The run button for each output format, through the form as a user clicks it, in both Bladed
''' editions (4.6 and 4.8 run separate code), with an Output_interval of 3 over 7 steps: rows at
''' steps 0, 3 and 6.
''' </summary>
Public Class RunTests
    ''' <summary>
    ''' Converts both load cases of a tree (root\in) into root\out: the named groups, every variable
    ''' and section, a multiplier of 2 on the first variable. Returns root\out\result.
    ''' </summary>
    Private Shared Function Convert(root As String, format As String, v48 As Boolean, ParamArray groups As String()) As String
        Using form As New binary2bianry
            form.txt_dir_in.Text = Path.Combine(root, "in")
            form.txt_dir_out.Text = Path.Combine(root, "out")
            ' Both buttons are set, so the edition does not rest on the designer's default.
            form.rbtn_v48.Checked = v48
            form.rbtn_v46.Checked = Not v48
            Click(form, "btn_get_dlc_Click")
            ' Indices 0 and 1 fit WriteTree's default of two load cases.
            form.list_dlc.SetItemChecked(0, True)
            form.list_dlc.SetItemChecked(1, True)
            Click(form, "btn_dg_Click")
            For Each group In groups
                For i = 0 To form.list_dg.Items.Count - 1
                    ' Each group is checked alone before get_variable, so the lists hold only its
                    ' variables and sections. Each submit appends that group's channels to those
                    ' already submitted.
                    form.list_dg.SetItemChecked(i, form.list_dg.Items(i).ToString() = group)
                Next
                Click(form, "btn_variable_Click")
                Click(form, "btn_all_var_Click")
                Click(form, "btn_all_section_Click")
                Click(form, "btn_edit_variable_Click")
                ' Column 2 of the edit grid is the multiplier. Only the first checked variable
                ' gets 2; the others keep the default of 1.
                form.data_grid.Rows(0).Cells(2).Value = "2"
                Click(form, "btn_submit_variable_Click")
            Next
            For Each button In {form.rbtn_FA, form.rbtn_BA, form.rbtn_FB}
                ' Exactly one format button ends up checked, matched by its Text.
                button.Checked = button.Text = format
            Next
            form.N_ud.Value = 3
            ' A run must show exactly one message box; Answering closes it, and a count other than
            ' 1 fails the test.
            Assert.Equal(1, Answering(Sub() Click(form, "btn_run_Click")))
        End Using
        Return Path.Combine(root, "out", "result")
    End Function

    Private Shared Function Numbers(line As String) As Double()
        ' Splits on spaces and tabs and drops empty pieces. Parsing with the invariant culture
        ' reads "0.15" the same in any locale.
        Return line.Split({" "c, vbTab(0)}, StringSplitOptions.RemoveEmptyEntries).Select(Function(x) Double.Parse(x, CultureInfo.InvariantCulture)).ToArray()
    End Function

    Private Shared Function NewTree(Optional r8 As Boolean = False) As String
        Dim root As String = NewFolder()
        WriteTree(Path.Combine(root, "in"), r8:=r8)
        Return root
    End Function

    <Fact>
    Sub FlexAsciiWritesSensorAndOneFilePerRun()
        For Each v48 In {False, True}
            Dim result As String = Convert(NewTree(), "FLEX_asc", v48, "Rotating hub loads")
            Assert.Equal({"to_FLEX_asc"}, Directory.GetDirectories(result).Select(AddressOf Path.GetFileName))
            Assert.Contains("(kNm)  Hub Mx  Hub Mx", File.ReadAllText(Path.Combine(result, "to_FLEX_asc", "Sensor")))
            Dim lines As String() = File.ReadAllLines(Path.Combine(result, "to_FLEX_asc", "dlc2", "run1.txt"))
            Assert.Equal("run1", lines(0))
            Assert.Equal("3", lines(3))
            Assert.Equal(7, lines.Length)
            ' Step 3 of the second run: time 0.15, Hub Mx 103001 Nm x 0.001 x 2, Rotor speed 103002 rad/s in deg/s.
            Dim row As Double() = Numbers(lines(5))
            Assert.Equal({0.15, 206.002, 103002 * 57.29578, 103003}, row, New Tolerance)
            ' The first load case gets its own file as well, under dlc1.
            Assert.True(File.Exists(Path.Combine(result, "to_FLEX_asc", "dlc1", "run1.txt")))
        Next
    End Sub

    <Fact>
    Sub BladedAsciiWritesOneColumnPerCheckedSection()
        For Each v48 In {False, True}
            Dim result As String = Convert(NewTree(), "Bladed_asc", v48, "Tower member loads - local coordinates")
            Assert.Equal({"to_Bladed_asc"}, Directory.GetDirectories(result).Select(AddressOf Path.GetFileName))
            Dim lines As String() = File.ReadAllLines(Path.Combine(result, "to_Bladed_asc", "dlc1", "run1.txt"))
            Assert.Equal("run1", lines(0))
            ' Channel columns are named variable,N plus the 1-based section index. All variables
            ' of section 1 come before section 2.
            Assert.StartsWith(vbTab & "Time" & vbTab & "Mx,N1" & vbTab & "My,N1" & vbTab & "Fz,N1" & vbTab & "Mx,N2" & vbTab, lines(1))
            Assert.StartsWith(vbTab & "(s)" & vbTab & "(kNm)", lines(2))
            ' Three header lines and three rows, so lines(5) is the row for step 6.
            Assert.Equal(6, lines.Length)
            ' Step 6, section 2, My: 6202 Nm x 0.001.
            Dim row As Double() = Numbers(lines(5))
            ' The time plus 3 variables times 3 sections.
            Assert.Equal(10, row.Length)
            Assert.Equal(0.3, row(0), 5)
            ' Index 5 is 1 + 3 * (2 - 1) + 1, My of section 2, which comes to 1000 * 6 + 100 * 2 +
            ' 2 = 6202. The multiplier of 2 applies only to Mx, so My is just 6202 x 0.001.
            Assert.Equal(6.202, row(5), 5)
        Next
    End Sub

    ''' <summary>FLEX binary: a 204-byte header, then one Single per channel and the time per row.</summary>
    Private Shared Function ReadBinary(file As String) As Single()
        Dim bytes As Byte() = IO.File.ReadAllBytes(file)
        ' Bytes 28 to 34 must hold the run name padded with '#' to seven characters.
        Assert.Equal("run1###", Text.Encoding.ASCII.GetString(bytes, 28, 7))
        ' Everything after the 204 bytes is read as Singles; integer division drops any trailing
        ' bytes that do not make a full value.
        Return Enumerable.Range(0, (bytes.Length - 204) \ 4).Select(Function(i) BitConverter.ToSingle(bytes, 204 + 4 * i)).ToArray()
    End Function

    <Fact>
    Sub FlexBinaryWritesSensorAndOneFilePerRun()
        For Each v48 In {False, True}
            Dim result As String = Convert(NewTree(), "FLEX_bianry", v48, "Rotating hub loads", "Tower member loads - local coordinates")
            Assert.Equal({"to_FLEX_binary"}, Directory.GetDirectories(result).Select(AddressOf Path.GetFileName))
            Assert.True(File.Exists(Path.Combine(result, "to_FLEX_binary", "Sensor")))
            Dim values As Single() = ReadBinary(Path.Combine(result, "to_FLEX_binary", "dlc2", "run1.bin"))
            ' 3 rows of time, 3 channels of the 2-D group and 9 of the 3-D group.
            Assert.Equal(3 * 13, values.Length)
            ' Each row starts with its time: index 26 is 2 * 13, the row for step 6.
            Assert.Equal(0.3, values(26), 5)
            ' Index 29 is Hub height in dlc2's run (run index 1): 100000 + 6000 + 3, not scaled.
            Assert.Equal(106003.0, values(29), 1)
            ' Index 33 is the fourth tower channel, Mx,N2: (100000 + 6000 + 200 + 1) x 0.001 x 2 =
            ' 212.402.
            Assert.Equal(212.402, values(33), 2)
        Next
    End Sub

    <Fact>
    Sub FlexBinaryReadsDoublePrecisionData()
        ' The tree holds 8-byte values. In dlc1 (run index 0), step 0 gives time 0, Hub Mx 1 x
        ' 0.001 x 2, Rotor speed 2 in deg/s, and Hub height 3.
        Dim result As String = Convert(NewTree(r8:=True), "FLEX_bianry", True, "Rotating hub loads")
        Dim values As Single() = ReadBinary(Path.Combine(result, "to_FLEX_binary", "dlc1", "run1.bin"))
        Assert.Equal(3 * 4, values.Length)
        Assert.Equal({0, 0.002, 2 * 57.29578, 3}, values.Take(4).Select(Function(x) CDbl(x)), New Tolerance)
    End Sub

    Private Class Tolerance
        Implements IEqualityComparer(Of Double)
        Public Overloads Function Equals(x As Double, y As Double) As Boolean Implements IEqualityComparer(Of Double).Equals
            ' The tolerance is 1e-5 times |x| when |x| is above 1, otherwise an absolute 1e-5.
            Return Math.Abs(x - y) <= 0.00001 * Math.Max(1, Math.Abs(x))
        End Function
        Public Overloads Function GetHashCode(obj As Double) As Integer Implements IEqualityComparer(Of Double).GetHashCode
            ' A constant hash sends every comparison to Equals, whose tolerance a real hash could
            ' not respect.
            Return 0
        End Function
    End Class
End Class
