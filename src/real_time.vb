''' <summary>
''' Appends the current local date and time to the caller's string as month.day.year, a line break,
''' then hour:minute:second followed by an AM or PM marker.
''' </summary>
Module real_time
    Public Sub process_real_time(ByRef export_content As String)

        ' Reading the clock once keeps every field from the same instant.
        Dim current_now As Date = Date.Now
        Dim current_year As String = current_now.Year
        Dim current_month, current_day, current_hour, current_minute, current_second, am_pm As String
        ' Values under 10 get a leading zero, so month 3 becomes "03". Day, minute and second
        ' follow the same rule.
        If current_now.Month < 10 Then
            current_month = "0" & current_now.Month
        Else
            current_month = current_now.Month
        End If
        If current_now.Day < 10 Then
            current_day = "0" & current_now.Day
        Else
            current_day = current_now.Day
        End If
        ' The hour keeps its 0–23 value with no padding. Only the suffix depends on whether the
        ' time is before noon.
        If current_now.Hour < 12 Then
            current_hour = current_now.Hour
            am_pm = "AM"
        Else
            current_hour = current_now.Hour
            am_pm = "PM"
        End If
        If current_now.Minute < 10 Then
            current_minute = "0" & current_now.Minute
        Else
            current_minute = current_now.Minute
        End If
        If current_now.Second < 10 Then
            current_second = "0" & current_now.Second
        Else
            current_second = current_now.Second
        End If
        export_content = export_content & current_month & "." & current_day & "." & current_year & vbCrLf & current_hour & ":" & current_minute & ":" & current_second & Space(1) & am_pm
    End Sub
End Module
