''' <summary>
''' Builds the same time-plus-series table as process_asc_data, but takes the time step and step
''' count from the first series' header through get_step_N and sizes asc_data itself. Each series'
''' header decides whether its values are 4-byte singles or 8-byte doubles; both are stored as
''' Single after scaling by the unit and multiplier factors.
''' </summary>
Module asc_data_v48
    Sub process_asc_data_v48(ByRef asc_data(,) As Single, ByVal exist_file() As String, ByVal output_interval As Integer, ByVal ex_id() As String, ByVal ex_sections(,) As String, ByVal ex_variables(,) As String, ByVal ex_unit(,) As String, ByVal ex_mult() As String)
        'output result data:
        'REAL
        'variables    system.double
        'counts       system.int32
        'timestep     system.single
        Dim timestep As Single, step_N As Integer
        Dim dtype As String = ""
        Dim ex_data(ex_id.Length - 1, 0) As Single, ex_header() As String
        ' The step count and time step come only from series 1, and every other series is read for
        ' that same number of steps.
        Call get_step_N.process_get_step_N(exist_file, ex_id, ex_sections, ex_variables, timestep, step_N)
        ReDim ex_data(ex_id.Length - 1, step_N - 1)
        ' Rows equal (step_N - 1) \ output_interval + 1, so step_N = 10 with interval 3 gives 4
        ' rows (indices 0 to 3).
        ReDim asc_data((step_N - 1) \ output_interval, ex_id.Length - 1)
        For i = 1 To ex_id.Length - 1
            ex_header = System.IO.File.ReadAllLines(exist_file(i) & ex_id(i))
            ' Header line index 4 equal to "FORMAT", a tab and "R*8" marks doubles; any other text
            ' is read as singles.
            If ex_header(4) = "FORMAT" & vbTab & "R*8" Then
                dtype = "double"
            Else
                dtype = "single"
            End If
            ' The values live in a companion file whose name is the header name with ".%" replaced
            ' by ".$".
            Using fs_ As New IO.FileStream(exist_file(i) & ex_id(i).Replace(".%", ".$"), IO.FileMode.Open, IO.FileAccess.Read), br_ As New System.IO.BinaryReader(fs_)
                For j = 1 To step_N
                    If dtype = "single" Then
                        br_.BaseStream.Position = (j - 1) * ex_sections(0, i) * ex_variables(0, i) * 4 + (ex_sections(1, i) - 1) * ex_variables(0, i) * 4 + (ex_variables(1, i) - 1) * 4
                        ex_data(i, j - 1) = br_.ReadSingle * ex_unit(1, i) * ex_mult(i)
                    Else
                        ' Same record arithmetic as the single case, with an 8-byte value width.
                        br_.BaseStream.Position = (j - 1) * ex_sections(0, i) * ex_variables(0, i) * 8 + (ex_sections(1, i) - 1) * ex_variables(0, i) * 8 + (ex_variables(1, i) - 1) * 8
                        ex_data(i, j - 1) = br_.ReadDouble * ex_unit(1, i) * ex_mult(i)
                    End If
                Next j
            End Using
        Next i


        For j = 0 To step_N - 1 Step output_interval
            ' Time is timestep times the zero-based step index, so the first row's time is 0.
            asc_data(j \ output_interval, 0) = timestep * j
            For i = 1 To ex_id.Length - 1
                asc_data(j \ output_interval, i) = ex_data(i, j)
            Next i
        Next j
    End Sub
End Module
