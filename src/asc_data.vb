''' <summary>
''' Reads one scaled value per time step for each selected series from its binary result file, then
''' fills asc_data with a time column (column 0) and one column per series, keeping every
''' output_interval-th step. Entry 0 of ex_id and the related arrays is skipped, and the caller must
''' size asc_data beforehand.
''' </summary>
Module asc_data
    Sub process_asc_data(ByRef asc_data(,) As Single, ByVal exist_file() As String, ByVal timestep As Single, ByVal step_N As Integer, ByVal ex_id() As String, ByVal ex_sections(,) As String, ByVal ex_variables(,) As String, ByVal ex_unit(,) As String, ByVal ex_mult() As String, ByVal output_interval As Integer)
        Dim ex_data(ex_id.Length - 1, step_N - 1) As Single
        For i = 1 To ex_id.Length - 1
            Using fs As New System.IO.FileStream(exist_file(i) & ex_id(i).Replace(".%", ".$"), IO.FileMode.Open, IO.FileAccess.Read), br As New System.IO.BinaryReader(fs)
                For j = 1 To step_N
                    ' Each step is a record of sections × variables 4-byte values. For example,
                    ' with 10 sections, 5 variables, section 2, variable 3 and step 2, the offset
                    ' is 200 + 20 + 8 = 228.
                    br.BaseStream.Position = (j - 1) * ex_sections(0, i) * ex_variables(0, i) * 4 + (ex_sections(1, i) - 1) * ex_variables(0, i) * 4 + (ex_variables(1, i) - 1) * 4
                    ex_data(i, j - 1) = br.ReadSingle * ex_unit(1, i) * ex_mult(i)
                Next j
            End Using
        Next i
        ' Row index is j \ output_interval, so with step_N = 10 and interval 3 the steps 0, 3, 6
        ' and 9 fill rows 0 to 3.
        For j = 0 To step_N - 1 Step output_interval
            asc_data(j \ output_interval, 0) = timestep * j
            For i = 1 To ex_id.Length - 1
                asc_data(j \ output_interval, i) = ex_data(i, j)
            Next i
        Next j
        ReDim ex_data(0, 0)
    End Sub
End Module
