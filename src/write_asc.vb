' Writes sampled values to <run name>.txt in out_folder, where the run name is whatever follows
' the last backslash of run_path. Each layout first writes a header with File.WriteAllText,
' replacing any earlier file. It then reopens the file through the module-level writer in append
' mode and adds one line per time step. Type "F" gives a run name, a timestamp and a column count,
' followed by space-padded fields. Type "B" gives tab-separated name and unit rows, followed by
' tab-led values. Any other type writes nothing.
Imports System.IO

Module write_asc
    Dim sw As StreamWriter
    Public Sub process_write_asc(ByVal asc_data As Single(,), ByVal run_path As String, ByVal asc_type As String, ByVal ex_id() As String, ByVal ex_name() As String, ByVal ex_unit As String(,), ByVal step_N As Integer, ByVal out_folder As String)
        Dim num_single As Single
        Dim num_string As String
        Dim s_all As String = ""

        If asc_type = "F" Then
            Call real_time.process_real_time(s_all)

            ' The count written is ex_id.Length - 1. This matches the "B" layout, where column 0
            ' is labelled Time and only columns 1 onward are named.
            s_all = run_path.Substring(run_path.LastIndexOf("\") + 1) & vbCrLf &
                s_all & vbCrLf &
                ex_id.Length - 1 & vbCrLf

            File.WriteAllText(out_folder & "\" & run_path.Substring(run_path.LastIndexOf("\") + 1) & ".txt", s_all)
            sw = New StreamWriter(out_folder & "\" & run_path.Substring(run_path.LastIndexOf("\") + 1) & ".txt", True, System.Text.Encoding.Default)

            ' asc_data must have at least step_N rows and ex_id.Length columns, or the indexing
            ' below throws.
            For i = 0 To (step_N - 1)
                s_all = ""
                For pt = 0 To ex_id.Length - 1
                    '113671  8.854
                    num_single = asc_data(i, pt)
                    ' A minus sign takes one column, so negatives get two leading spaces and
                    ' positives three, keeping every field the same width.
                    If num_single < 0.0 Then
                        num_string = Space(2) & Format(num_single, "E")
                    Else
                        num_string = Space(3) & Format(num_single, "E")
                    End If
                    ' Drops the character two places after E, the first exponent digit, so an
                    ' exponent written as E+001 becomes E+01.
                    num_string = num_string.Remove(num_string.IndexOf("E") + 2, 1)
                    s_all += num_string

                Next
                sw.WriteLine(s_all)
            Next

            sw.Flush()
            sw.Close()
            sw = Nothing

        ElseIf asc_type = "B" Then
            s_all = run_path.Substring(run_path.LastIndexOf("\") + 1) & vbCrLf & vbTab & "Time"
            For j = 1 To ex_id.Length - 1
                s_all += vbTab & ex_name(j)
            Next

            s_all += vbCrLf & vbTab & "(s)"
            For s = 1 To ex_id.Length - 1
                s_all += vbTab & "(" & ex_unit(0, s) & ")"

            Next

            File.WriteAllText(out_folder & "\" & run_path.Substring(run_path.LastIndexOf("\") + 1) & ".txt", s_all & vbCrLf)
            sw = New StreamWriter(out_folder & "\" & run_path.Substring(run_path.LastIndexOf("\") + 1) & ".txt", True, System.Text.Encoding.Default)

            For i = 0 To (step_N - 1)

                s_all = ""
                'all variable item
                For j = 0 To ex_id.Length - 1
                    num_single = asc_data(i, j)
                    num_string = Format(num_single, "E")
                    num_string = num_string.Remove(num_string.IndexOf("E") + 2, 1)
                    s_all += vbTab & num_string
                Next
                sw.WriteLine(s_all)

            Next

            sw.Flush()
            sw.Close()
            sw = Nothing
        End If
    End Sub
End Module
