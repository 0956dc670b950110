''' <summary>
''' Same time-step lookup as process_get_step_N, but the step count always assumes 4-byte values.
''' </summary>
Module get_timestep
    Sub process_get_timestep(ByRef timestep As Single, ByRef step_N As Integer, ByVal exist_file() As String, ByVal ex_id() As String, ByVal ex_variables(,) As String, ByVal ex_sections(,) As String)
        Dim fs As System.IO.FileStream
        Dim ex_header() As String = IO.File.ReadAllLines(exist_file(1) & ex_id(1))
        If ex_header(16).IndexOf("STEP") = 0 Then
            timestep = ex_header(16).Substring("STEP".Length)
        Else
            timestep = ex_header(20).Substring("STEP".Length)
        End If
        fs = New System.IO.FileStream(exist_file(1) & ex_id(1).Replace(".%", ".$"), IO.FileMode.Open, IO.FileAccess.Read)
        ' For example, a 4000-byte file with 5 variables and 10 sections gives 4000 \ 4 \ 5 \ 10 =
        ' 20 steps.
        step_N = fs.Length \ 4 \ ex_variables(0, 1) \ ex_sections(0, 1)
        fs.Close()
    End Sub
End Module
