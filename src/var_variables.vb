'--------------------------------------------------------------- Variable-----------------------------
'Get variable name of variables enclosed with '' and variables separated by spaces
Module var_variables
    ''' <summary>
    ''' Parses header index 10 after "VARIAB". Names start at index 1 and index 0 stays empty,
    ''' matching the name and unit loops that start at 1. Quoted names may hold spaces; unquoted
    ''' names end at the first space.
    ''' </summary>
    Public Sub process_var_variables(ByRef var_variables() As String, ByVal strtxt() As String)
        Dim str_variable, str_variable1 As String
        Dim Char_one As String
        Dim n, m, s As Integer

        ReDim var_variables(0)

        str_variable = strtxt(10).Remove(0, "VARIAB".Length)
        str_variable = str_variable.Replace(vbTab, " ")
        n = 1 'character number in the string
        ' n is 1-based because Mid is 1-based. This skips leading spaces.
        Do While Mid(str_variable, n, 1) = " "
            n += 1
        Loop
        str_variable1 = str_variable.Remove(0, n - 1) 'after this process, str_variable1 variable1 begin with a character not space
        m = 1 'number of variable1 in section variable
        Do While (str_variable1.Length >= 1)
            ReDim Preserve var_variables(m)
            Char_one = Mid(str_variable1, 1, 1)
            If Char_one <> "'" Then
                'CHK if there is ' or not
                s = InStr(1, str_variable1, " ", vbBinaryCompare) 'the rank of first space
                If s <> 0 Then
                    'change for this situation "TIME    IOFSI " no enclosed and has a space
                    var_variables(m) = Mid(str_variable1, 1, s - 1)
                    str_variable1 = str_variable1.Remove(0, s)
                Else
                    'the entire str_variable is varible name, there is only one variable,because th rest of string the space has already removed
                    var_variables(m) = str_variable1
                    str_variable1 = ""
                End If
            Else
                str_variable1 = str_variable1.Remove(0, 1)
                ' An opening quote with no closing quote leaves s at zero, and Mid then raises an
                ' error.
                s = InStr(1, str_variable1, "'", vbBinaryCompare) 'the rank of first ' 
                var_variables(m) = Mid(str_variable1, 1, s - 1)

                'process 'SWL' 'SDR'
                If (s + 1) < str_variable1.Length Then
                    str_variable1 = str_variable1.Remove(0, s + 1) 'deal with without space, str_variable1 begin with ' ' 
                Else
                    str_variable1 = str_variable1.Remove(0, s)
                End If
            End If
            ' Spaces after a name part it from the next one; a run of them makes no empty name.
            str_variable1 = str_variable1.TrimStart(" "c)
            m += 1
        Loop
    End Sub
End Module
