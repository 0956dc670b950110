Module write_sensor
    Public Sub process_write_sensor(ByVal dir_out As String, ByVal ex_id() As String, ByVal ex_unit(,) As String, ByVal ex_name() As String, ByVal ex_desp() As String)
        ' Creates the output folder if it is absent so the later write has a target; an existing
        ' folder is left as it is.
        IO.Directory.CreateDirectory(dir_out)

        Dim lines As String
        Dim master As String
        master = "Sensor list : aeroFLEX V3.2, xxxx" & vbNewLine & _
                 " No   scale  offset  korr.    Volt    Unit   Name    Description" & _
                 "------------"
        lines = ""
        Dim i As Integer
        ' Index 0 of each array is skipped: rows run from 1 to ex_id.Length - 1, so ex_id sets the
        ' row count and the other arrays must be at least that long.
        For i = 1 To ex_id.Length - 1
            lines &= vbNewLine & i & Space(4) & "1.0" & Space(4) & "0.0" & Space(4) & "0.00" & Space(4) & "1.0" & Space(4) & "(" & ex_unit(0, i) & ")" & Space(2) & ex_name(i) & Space(2) & ex_desp(i)
        Next

        lines = master & lines
        ' Replaces any existing file named Sensor in dir_out.
        IO.File.WriteAllText(dir_out & "\Sensor", lines)

    End Sub
End Module
