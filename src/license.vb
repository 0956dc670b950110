''' <summary>
''' Controls whether the program is enabled from the key file "subs\key.key" in the working
''' directory. process_call_license reads the key through process_read_license and compares its
''' version, computer name and day count with the running program and machine. It sets enable_index
''' to 1 only when all checks pass. On expiry it calls process_write_license with a count of 0, so
''' later runs stop at the count check. The reader's offsets follow the writer's layout: six Int32
''' header fields, a filler block ending in the count, padded time fields, then padded name
''' characters.
''' </summary>
Module license
    Sub process_call_license(ByVal str_version As String, ByRef enable_index As Integer)
        Dim runPath As String = IO.Directory.GetCurrentDirectory
        Dim I_Time() As Integer
        Dim key_is_exist As String = runPath & "\subs\key.key", name As String = "", version As String = ""
        Dim time_dif As Integer, key_Time(0) As Integer, count As Integer = 0
        Dim computername As String = System.Windows.Forms.SystemInformation.ComputerName
        'Determine expired date
        Dim Time() As Integer = New Integer(5) {DateTime.Now.Year, DateTime.Now.Month, DateTime.Now.Day, DateTime.Now.Hour, DateTime.Now.Minute, DateTime.Now.Second}
        ' I_Time refers to the same array as Time, so the increments below change both.
        I_Time = Time
        If IO.File.Exists(key_is_exist) Then
            Call process_read_license(key_is_exist, version, name, key_Time, count)
            If version <> str_version Then
                MsgBox("License's version is not matched !")
                enable_index = 0
                Exit Sub
            ElseIf name <> computername Then
                MsgBox("License's IP is not matched !")
                enable_index = 0
                Exit Sub
            ElseIf count = 0 Then
                MsgBox("License is expired !")
                enable_index = 0
                Exit Sub
            Else
                ' A count above 30 gives time_dif = count - 1, which can never exceed count, so no
                ' date comparison is made.
                If count > 30 Then
                    time_dif = count - 1
                Else
                    ' Only the first positive difference, checked from seconds upward, bumps the
                    ' next larger unit by one.
                    If I_Time(5) - key_Time(5) > 0 Then
                        I_Time(4) = I_Time(4) + 1
                    ElseIf I_Time(4) - key_Time(4) > 0 Then
                        I_Time(3) = I_Time(3) + 1
                    ElseIf I_Time(3) - key_Time(3) > 0 Then
                        I_Time(2) = I_Time(2) + 1
                    End If
                    ' Days are approximated with 365-day years and 30-day months. For example, key
                    ' month 3 day 10 and current month 4 day 5 in the same year give 30 - 5 = 25.
                    time_dif = (I_Time(0) - key_Time(0)) * 365 + (I_Time(1) - key_Time(1)) * 30 + (I_Time(2) - key_Time(2))
                End If
                If time_dif > count Then
                    process_write_license(0, str_version)
                    MsgBox("License is expired !")
                    enable_index = 0
                    Exit Sub
                Else
                    enable_index = 1
                End If
            End If
        Else
            ' When no key exists, enable_index is left as the caller set it.
            MsgBox("Lisence is not found !")
            Exit Sub
        End If
    End Sub

    Sub process_read_license(ByVal path_key As String, ByRef ls_version As String, ByRef ls_name As String, ByRef ls_time() As Integer, ByRef ls_expired As Integer)
        Dim computer_name As String = "", expired As Integer
        Dim fs_version As New System.IO.FileStream(path_key, IO.FileMode.Open, IO.FileAccess.Read)
        Dim br_version As New System.IO.BinaryReader(fs_version)
        br_version.BaseStream.Position = 0
        ' Read in the writer's order: time padding factor, character padding factor, number of
        ' time fields, name length, then version major and minor.
        Dim b_size As Integer = br_version.ReadInt32, A As Integer = br_version.ReadInt32, b_time As Integer = br_version.ReadInt32
        Dim c_computer As Integer = br_version.ReadInt32
        Dim version1 As Integer = br_version.ReadInt32, version2 As Integer = br_version.ReadInt32
        ' The count is the last character of the filler block of b_size × A characters that starts
        ' at byte 24. This offset assumes each of those characters took one byte.
        br_version.BaseStream.Position = 24 + b_size * A - 1
        expired = Asc(br_version.ReadChar)
        ReDim ls_time(b_time - 1)
        For i = 0 To b_time - 1
            ' Each real time value is followed by b_size - 1 filler Int32s, so the stride is
            ' b_size × 4 bytes.
            br_version.BaseStream.Position = 24 + b_size * A + i * b_size * 4
            ls_time(i) = br_version.ReadInt32
        Next
        For j = 0 To c_computer - 1
            ' Each real name character is followed by A - 1 filler characters, so the stride is A.
            br_version.BaseStream.Position = 24 + b_size * A + 4 * b_size * b_time + j * A
            computer_name = computer_name & br_version.ReadChar
        Next
        br_version.Close()
        fs_version.Close()
        ' The version is rebuilt as "major.minor" for direct comparison with str_version.
        ls_version = version1 & "." & version2
        ls_name = computer_name
        ls_expired = expired
    End Sub

    Sub process_write_license(ByVal ls_expired As Integer, ByVal str_version As String)
        Dim temp0() As Integer, int_var() As Integer, Char_var() As Char
        Dim computer_array() As Char, computer_name As String, rem_Array() As Char
        Dim i As Integer, index_char As Integer, version() As Integer, index_ As Integer
        Dim Time(5) As Integer
        Time(0) = DateTime.Now.Year : Time(1) = DateTime.Now.Month : Time(2) = DateTime.Now.Day
        Time(3) = DateTime.Now.Hour : Time(4) = DateTime.Now.Minute : Time(5) = DateTime.Now.Second
        temp0 = Time
        computer_name = System.Windows.Forms.SystemInformation.ComputerName
        ReDim int_var(0)
        Randomize()
        ' Int(Rnd() * 10 + 2) yields 2 to 11. Every time field is padded to this many Int32 slots.
        index_ = Int(Rnd() * 10 + 2)                                     'Generates Random Numbers
        For j0 = 0 To temp0.Length - 1
            For j1 = 1 To index_
                ' Slot 0 of int_var, Char_var and rem_Array stays unused and is skipped when
                ' writing.
                ReDim Preserve int_var(int_var.Length)                                           'creates array
                If j1 = 1 Then
                    int_var(int_var.Length - 1) = temp0(j0)
                Else
                    Randomize()
                    ' Filler values fall in 1 to 3000.
                    int_var(int_var.Length - 1) = Int(Rnd() * 3000 + 1)
                End If
            Next j1
        Next j0
        computer_array = computer_name
        ReDim Char_var(0)
        Randomize()
        index_char = Int(Rnd() * 10 + 2)
        For i1 = 0 To computer_array.Length - 1
            For ii = 1 To index_char
                ReDim Preserve Char_var(Char_var.Length)
                If ii = 1 Then
                    Char_var(Char_var.Length - 1) = computer_array(i1)
                Else
                    Randomize()
                    ' Filler characters have codes 1 to 125.
                    Char_var(Char_var.Length - 1) = Chr(Int(Rnd() * 125 + 1))
                End If
            Next
        Next i1
        ReDim rem_Array(0)
        ' The block has index_ × index_char characters, and only its last one carries ls_expired,
        ' which is where process_read_license looks.
        For i2 = 1 To index_ * index_char
            ReDim Preserve rem_Array(rem_Array.Length)
            If i2 < index_ * index_char Then
                Randomize()
                rem_Array(rem_Array.Length - 1) = Chr(Int(Rnd() * 125 + 1))
            Else
                rem_Array(rem_Array.Length - 1) = Chr(ls_expired)
            End If
        Next
        ' Splits "major.minor" at the first dot, so a string with no dot makes Substring throw.
        version = {CInt(Int(str_version.Substring(0, str_version.IndexOf(".")))), CInt(Int(str_version.Substring(str_version.IndexOf(".") + 1, str_version.Length - str_version.IndexOf(".") - 1)))}
        Randomize()
        ' This order must match the six ReadInt32 calls in process_read_license.
        Dim final() As Integer = New Integer(5) {index_, _
                                                 index_char, _
                                                 temp0.Length, _
                                                 computer_array.Length, _
                                                 version(0), _
                                                 version(1)}
        ' FileMode.Create replaces any existing key.
        Dim fs_license As New System.IO.FileStream(IO.Directory.GetCurrentDirectory() & "\subs\key.key", IO.FileMode.Create, IO.FileAccess.Write)
        Dim bw_license As New System.IO.BinaryWriter(fs_license)
        For i = 0 To final.Length - 1
            bw_license.Write(final(i))
        Next
        For j = 1 To rem_Array.Length - 1
            bw_license.Write(rem_Array(j))
        Next
        For j1 = 1 To int_var.Length - 1
            bw_license.Write(int_var(j1))
        Next
        For j3 = 1 To Char_var.Length - 1
            bw_license.Write(Char_var(j3))
        Next
        bw_license.Close()
        fs_license.Close()
    End Sub

End Module
