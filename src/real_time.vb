Module real_time
    ''' <summary>
    ''' Appends rather than replaces, so the caller's text comes first. The result is "MM.DD.YYYY",
    ''' a CRLF, then "H:MM:SS AM/PM"; for example, month 3 becomes "03".
    ''' </summary>
    Public Sub process_real_time(ByRef export_content As String)

        '1 -------------- get current time in character-string, combine them to one comprehensive string
        '2 -------------- if month is less than 10, add a "0" preceeding the real month
        '3 -------------- if day is less than 10, add a "0" preceeding the real day
        '4 -------------- processing hour format
        '5 -------------- if minute is less than 10, add a "0" preceeding the real minute
        '6 -------------- if second is less than 10, add a "0" preceeding the second
        '7 -------------- combine strings

        '1
        Dim current_year As String = Date.Now.Year
        Dim current_month, current_day, current_hour, current_minute, current_second, am_pm As String
        '2
        current_month = ""
        current_day = ""
        current_hour = ""
        am_pm = ""
        current_minute = ""
        current_second = ""
        If Date.Now.Month < 10 Then
            current_month = "0" & Date.Now.Month
        Else
            current_month = Date.Now.Month
        End If
        '3
        If Date.Now.Day < 10 Then
            current_day = "0" & Date.Now.Day
        Else
            current_day = Date.Now.Day
        End If
        '4
        If Date.Now.Hour < 12 Then
            ' Hour is neither zero-padded nor reduced to 12-hour, so hour 14 prints as "14" with
            ' "PM" and hour 9 as "9" with "AM".
            current_hour = Date.Now.Hour
            am_pm = "AM"
        Else
            current_hour = Date.Now.Hour
            am_pm = "PM"
        End If
        '5
        If Date.Now.Minute < 10 Then
            current_minute = "0" & Date.Now.Minute
        Else
            current_minute = Date.Now.Minute
        End If
        '6
        If Date.Now.Second < 10 Then
            current_second = "0" & Date.Now.Second
        Else
            current_second = Date.Now.Second
        End If
        '7
        export_content = export_content & current_month & "." & current_day & "." & current_year & vbCrLf & current_hour & ":" & current_minute & ":" & current_second & Space(1) & am_pm
    End Sub
End Module
