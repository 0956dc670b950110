' Writes <run name>.bin in out_folder, holding a fixed header and then binary_data as given. The
' header has an "H" marker, six date-time integers, 160 name characters padded with '#', a second
' marker, and the id count minus one placed between two 4480 values.
Imports System.IO

Module write_binary

    Public Sub process_write_binary(ByVal out_folder As String, ByVal run_path As String, ByVal ex_id As String(), ByVal binary_data As Byte())
        Dim fs As FileStream = New FileStream(out_folder & "\" & run_path.Substring(run_path.LastIndexOf("\") + 1) & ".bin", FileMode.Create, FileAccess.Write)
        Dim sw_bin As BinaryWriter = New BinaryWriter(fs)
        Dim chars As Char() = run_path.Substring(run_path.LastIndexOf("\") + 1).ToCharArray()
        Dim fillchars(159) As Char
        ' Names longer than 160 characters are cut, and shorter ones are filled out with '#'.
        For j As Integer = 0 To fillchars.Length - 1
            If j <= chars.Length - 1 Then
                fillchars(j) = chars(j)
            Else
                fillchars(j) = "#"
            End If
        Next

        ' One reading of the clock, so the six fields tell one instant.
        Dim stamp As Date = Date.Now
        ' Asc returns an Integer, so each marker is written as four bytes, like the date fields.
        sw_bin.Write(Asc("H"))
        sw_bin.Write(stamp.Year)
        sw_bin.Write(stamp.Month)
        sw_bin.Write(stamp.Day)
        sw_bin.Write(stamp.Hour)
        sw_bin.Write(stamp.Minute)
        sw_bin.Write(stamp.Second)
        sw_bin.Write(fillchars)
        sw_bin.Write(Asc("H"))
        sw_bin.Write(4480)
        sw_bin.Write(ex_id.Length - 1)
        sw_bin.Write(4480)
        sw_bin.Write(binary_data)
        sw_bin.Close()
        fs.Close()
    End Sub
End Module
