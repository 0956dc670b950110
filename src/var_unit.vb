'----------------------DETERMINE VARIABLE UNITS AND QUANTITIES-----------------------------
'get variable quantity and unit and the convertion factors in b2b file
'format: F20.7
Module var_unit
    ''' <summary>
    ''' Turns the unit-code line at strtxt(11) into var_unit. It is a two-row array: row 0 holds
    ''' unit labels and row 1 holds conversion factors as strings, with one column per code found on
    ''' that line.
    ''' </summary>
    Public Sub process_var_unit(ByRef var_unit As String(,), ByVal strtxt() As String)
        ' Lookup table of 34 columns. Row 0 is the code read from the file, row 1 is the label
        ' written out, and row 2 is the factor kept alongside it.
        Dim allVarQuan(,) As String = New String(2, 33) {}
        allVarQuan(0, 0) = "1/T"
        allVarQuan(0, 1) = "A"
        allVarQuan(0, 2) = "A/P"
        allVarQuan(0, 3) = "A/PT"
        allVarQuan(0, 4) = "A/PTT"
        allVarQuan(0, 5) = "A/T"
        allVarQuan(0, 6) = "A/TT"
        allVarQuan(0, 7) = "F"
        allVarQuan(0, 8) = "F/L"
        allVarQuan(0, 9) = "F/LL"
        allVarQuan(0, 10) = "FL"
        allVarQuan(0, 11) = "FL/A"
        allVarQuan(0, 12) = "FL/L"
        allVarQuan(0, 13) = "FLL"
        allVarQuan(0, 14) = "FLT/A"
        allVarQuan(0, 15) = "FLTT/AA"
        allVarQuan(0, 16) = "I"
        allVarQuan(0, 17) = "L"
        allVarQuan(0, 18) = "L/T"
        allVarQuan(0, 19) = "L/TT"
        allVarQuan(0, 20) = "LLL"
        allVarQuan(0, 21) = "LLL/A"
        allVarQuan(0, 22) = "M"
        allVarQuan(0, 23) = "M/L"
        allVarQuan(0, 24) = "M/LLL"
        allVarQuan(0, 25) = "M/LT"
        allVarQuan(0, 26) = "MLL"
        allVarQuan(0, 27) = "N"
        allVarQuan(0, 28) = "P"
        allVarQuan(0, 29) = "PT"
        allVarQuan(0, 30) = "Q"
        allVarQuan(0, 31) = "T"
        allVarQuan(0, 32) = "V"
        allVarQuan(0, 33) = "VI"
        allVarQuan(1, 0) = "Hz"
        allVarQuan(1, 1) = "deg"
        allVarQuan(1, 2) = "rad/W"
        allVarQuan(1, 3) = "rad/Ws"
        allVarQuan(1, 4) = "rad/Ws^2"
        allVarQuan(1, 5) = "deg/s"
        allVarQuan(1, 6) = "deg/s^2"
        allVarQuan(1, 7) = "kN"
        allVarQuan(1, 8) = "N/m"
        allVarQuan(1, 9) = "N/m^2"
        allVarQuan(1, 10) = "kNm"
        allVarQuan(1, 11) = "Nm/rad"
        allVarQuan(1, 12) = "Nm/m"
        allVarQuan(1, 13) = "Nm^2"
        allVarQuan(1, 14) = "Nms/rad"
        allVarQuan(1, 15) = "Nms^2/rad^2"
        allVarQuan(1, 16) = "A"
        allVarQuan(1, 17) = "m"
        allVarQuan(1, 18) = "m/s"
        allVarQuan(1, 19) = "m/s^2"
        allVarQuan(1, 20) = "m^3"
        allVarQuan(1, 21) = "m^3/rad"
        allVarQuan(1, 22) = "kg"
        allVarQuan(1, 23) = "kg/m"
        allVarQuan(1, 24) = "kg/m^3"
        allVarQuan(1, 25) = "kg/ms"
        allVarQuan(1, 26) = "kgm^2"
        allVarQuan(1, 27) = "-"
        allVarQuan(1, 28) = "kW"
        allVarQuan(1, 29) = "kJ"
        allVarQuan(1, 30) = "VAr"
        allVarQuan(1, 31) = "s"
        allVarQuan(1, 32) = "V"
        allVarQuan(1, 33) = "VA"
        allVarQuan(2, 0) = "1"
        ' The angle codes A, A/T and A/TT share the factor 57.29578 and carry degree labels. Codes
        ' whose labels have a k prefix (kN, kNm, kW, kJ) use 0.001.
        allVarQuan(2, 1) = "57.29578"
        allVarQuan(2, 2) = "1"
        allVarQuan(2, 3) = "1"
        allVarQuan(2, 4) = "1"
        allVarQuan(2, 5) = "57.29578"
        allVarQuan(2, 6) = "57.29578"
        allVarQuan(2, 7) = "0.001"
        allVarQuan(2, 8) = "1"
        allVarQuan(2, 9) = "1"
        allVarQuan(2, 10) = "0.001"
        allVarQuan(2, 11) = "1"
        allVarQuan(2, 12) = "1"
        allVarQuan(2, 13) = "1"
        allVarQuan(2, 14) = "1"
        allVarQuan(2, 15) = "1"
        allVarQuan(2, 16) = "1"
        allVarQuan(2, 17) = "1"
        allVarQuan(2, 18) = "1"
        allVarQuan(2, 19) = "1"
        allVarQuan(2, 20) = "1"
        allVarQuan(2, 21) = "1"
        allVarQuan(2, 22) = "1"
        allVarQuan(2, 23) = "1"
        allVarQuan(2, 24) = "1"
        allVarQuan(2, 25) = "1"
        allVarQuan(2, 26) = "1"
        allVarQuan(2, 27) = "1"
        allVarQuan(2, 28) = "0.001"
        allVarQuan(2, 29) = "0.001"
        allVarQuan(2, 30) = "1"
        allVarQuan(2, 31) = "1"
        allVarQuan(2, 32) = "1"
        allVarQuan(2, 33) = "1"

        ' Starts with one empty column 0. Each code then adds a column and fills the last one, so
        ' the first code lands in column 1, in step with other 1-based arrays such as
        ' var_variables.
        ReDim var_unit(1, 0)
        Dim str_unit, str_unit_split() As String
        str_unit = strtxt(11)
        ' The line must begin with the seven characters of VARUNIT. A shorter line makes Substring
        ' throw.
        str_unit = str_unit.Substring("VARUNIT".Length)
        str_unit = str_unit.Replace(vbTab, " ")
        str_unit_split = str_unit.Split(" ")
        For n = 0 To str_unit_split.Length - 1
            ' Splitting on single spaces leaves empty strings between runs of spaces. VB treats ""
            ' as equal to Nothing, so those tokens are skipped.
            If str_unit_split(n) = " " Or str_unit_split(n) = Nothing Then Continue For
            ' The column is added before the lookup, so an unknown code still takes a position
            ' with both entries left Nothing, and later codes keep their places. Length / 2 is the
            ' current column count, so with 4 elements, ReDim to (1, 2) gives three columns.
            ReDim Preserve var_unit(1, var_unit.Length / 2)
            ' allVarQuan.Length / 3 is 102 / 3 = 34, so i covers all 34 codes. The token "FL"
            ' matches i = 10 and stores "kNm" and "0.001".
            For i As Integer = 0 To (allVarQuan.Length / 3 - 1)
                If str_unit_split(n) = allVarQuan(0, i) Then
                    var_unit(0, (var_unit.Length / 2 - 1)) = allVarQuan(1, i)
                    var_unit(1, (var_unit.Length / 2 - 1)) = allVarQuan(2, i)
                    Exit For
                End If
            Next
        Next
    End Sub
End Module
