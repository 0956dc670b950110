''' <summary>
''' Produces the same packed record layout as process_binary_data, but reads the time step and step
''' count from the first series' header through get_step_N and sizes binary_data itself. Each
''' series' header picks 4-byte or 8-byte source values. Every output slot stays a 4-byte Single, so
''' the record stride never depends on the source format.
''' </summary>
Module binary_data_v48
    Sub process_binary_data_v48(ByRef binary_data() As Byte, ByVal exist_file() As String, ByVal ex_id() As String, ByVal ex_sections(,) As String, ByVal ex_variables(,) As String, ByVal ex_unit(,) As String, ByVal ex_mult() As String, ByVal output_interval As Integer)
        'output result data:
        'REAL
        'variables    system.double
        'counts       system.int32
        'timestep     system.single
        Dim ex_data(,) As Byte, temp0() As Byte, temp() As Byte, dtype As String = "", step_N As Integer, timestep As Single = 0
        Call get_step_N.process_get_step_N(exist_file, ex_id, ex_sections, ex_variables, timestep, step_N)
        ' Bytes = columns × 4 × kept steps. For example, 3 columns, step_N = 10 and interval 3
        ' give 3 × 4 × 4 = 48.
        ReDim binary_data(ex_id.Length * 4 * ((step_N - 1) \ output_interval + 1) - 1)
        ReDim ex_data(ex_id.Length - 1, 4 * step_N - 1)
        ReDim temp0(3)
        ReDim temp(3)
        Dim j_t As Integer = 0
        For i = 1 To ex_id.Length - 1
            Using fs As New System.IO.FileStream(exist_file(i) & ex_id(i).Replace(".%", ".$"), IO.FileMode.Open, IO.FileAccess.Read), br As New System.IO.BinaryReader(fs)
                ' Format is decided per series from header line index 4, so series with mixed
                ' single and double files can be combined.
                dtype = If(IO.File.ReadAllLines(exist_file(i) & ex_id(i))(4) = "FORMAT" & vbTab & "R*8", "double", "single")
                For j = 1 To step_N
                    If dtype = "single" Then
                        br.BaseStream.Position = (j - 1) * ex_sections(0, i) * ex_variables(0, i) * 4 + (ex_sections(1, i) - 1) * ex_variables(0, i) * 4 + (ex_variables(1, i) - 1) * 4
                        temp0 = BitConverter.GetBytes(CSng(br.ReadSingle * ex_unit(1, i) * ex_mult(i)))
                    Else
                        br.BaseStream.Position = (j - 1) * ex_sections(0, i) * ex_variables(0, i) * 8 + (ex_sections(1, i) - 1) * ex_variables(0, i) * 8 + (ex_variables(1, i) - 1) * 8
                        ' The value is narrowed to Single, which drops precision from double
                        ' sources but keeps the 4-byte slot.
                        temp0 = BitConverter.GetBytes(CSng(br.ReadDouble * ex_unit(1, i) * ex_mult(i)))
                    End If
                    For k = 0 To 3
                        ex_data(i, (j - 1) * 4 + k) = temp0(k)
                    Next k
                Next j
            End Using
        Next i
        For j = 1 To step_N
            ' timestep is the value filled in by get_step_N, and step 1 gets time 0.
            temp = BitConverter.GetBytes(timestep * (j - 1))
            For k = 0 To 3
                ex_data(0, (j - 1) * 4 + k) = temp(k)
            Next k
        Next j

        ' j_t counts kept steps from 1 and gives the record number, while j walks the source
        ' steps.
        For j = 1 To step_N Step output_interval
            j_t = j_t + 1
            For i = 0 To ex_id.Length - 1
                For k = 0 To 3
                    binary_data((j_t - 1) * ex_id.Length * 4 + i * 4 + k) = ex_data(i, (j - 1) * 4 + k)
                Next k
            Next i
        Next j
        ReDim ex_data(0, 0)
    End Sub
End Module
