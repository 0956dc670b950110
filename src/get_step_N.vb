''' <summary>
''' Takes the time step from the first selected series' text header and derives the step count from
''' the size of its companion ".$" data file. Only entry 1 of each array is used.
''' </summary>
Module get_step_N
    Sub process_get_step_N(ByVal exist_file() As String, ByVal ex_id() As String, ByVal ex_sections(,) As String, ByVal ex_variables(,) As String, ByRef timestep As Single, ByRef step_N As Integer)
        Using fs As New System.IO.FileStream(exist_file(1) & ex_id(1).Replace(".%", ".$"), IO.FileMode.Open, IO.FileAccess.Read)
            Dim ex_header() As String = IO.File.ReadAllLines(exist_file(1) & ex_id(1))
            ' The "STEP" line sits at index 16 or else at index 20. The rest of the line is
            ' converted implicitly to Single.
            If ex_header(16).IndexOf("STEP") = 0 Then
                timestep = ex_header(16).Substring("STEP".Length)
            Else
                timestep = ex_header(20).Substring("STEP".Length)
            End If
            If ex_header(4) = "FORMAT" & vbTab & "R*8" Then
                ' Integer division drops any partial trailing record. For example, 4000 bytes of
                ' singles with 5 variables and 10 sections gives 20 steps.
                step_N = fs.Length \ 8 \ ex_variables(0, 1) \ ex_sections(0, 1)
            Else
                step_N = fs.Length \ 4 \ ex_variables(0, 1) \ ex_sections(0, 1)
            End If
        End Using
    End Sub
End Module
