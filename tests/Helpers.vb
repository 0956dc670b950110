Imports System.Reflection

''' <summary>
''' Shared by the tests: a small result tree, the form's private handlers and fields, and an answer
''' to every message box or dialog that a handler opens.
''' </summary>
Module Helpers
    Public Const Steps As Integer = 7
    Public Const TimeStep As Single = 0.05

    ''' <summary>
    ''' Writes root\dlcD\runR\runR.%06 and .$06 (2-D group) and .%22 and .$22 (3-D group, three
    ''' quoted sections), plus .%37 and .%47; each value is 100000 * run + 1000 * step +
    ''' 100 * section + variable, with run counted from 0 over all load cases.
    ''' </summary>
    Sub WriteTree(root As String, Optional dlcs As Integer = 2, Optional runs As Integer = 1, Optional r8 As Boolean = False)
        For d = 0 To dlcs - 1
            For r = 0 To runs - 1
                Dim run As String = "run" & (r + 1)
                Dim folder As String = Path.Combine(root, "dlc" & (d + 1), run)
                Directory.CreateDirectory(folder)
                WriteGroup(folder, run, "06", "Rotating hub loads", {"Hub Mx", "Rotor speed", "Hub height"}, "FL A/T L", Nothing, d * runs + r, r8)
                WriteGroup(folder, run, "22", "Tower member loads - local coordinates", {"Mx", "My", "Fz"}, "FL FL F", "AXITICK" & vbTab & "'Mbr 1 End 1' 'Mbr 1 End 2' 'Mbr 2 End 1'", d * runs + r, r8)
                File.WriteAllText(Path.Combine(folder, run & ".%37"), "FILE" & vbTab & run & ".$37" & vbCrLf)
                File.WriteAllText(Path.Combine(folder, run & ".%47"), "FILE" & vbTab & run & ".$47" & vbCrLf)
            Next
        Next
    End Sub

    ''' <summary>
    ''' One group: a header laid out as the program reads it, and its data; sections Nothing makes a
    ''' 2-D group, else the line that lists them (three items).
    ''' </summary>
    Sub WriteGroup(folder As String, run As String, ext As String, name As String, vars As String(), units As String, sections As String, runIndex As Integer, Optional r8 As Boolean = False)
        Dim nsec As Integer = If(sections Is Nothing, 1, 3)
        Dim size As Integer = If(r8, 8, 4)
        Dim h As New List(Of String) From {"FILE" & vbTab & run & ".$" & ext, "ACCESS" & vbTab & "D", "FORM" & vbTab & "U",
            "RECL" & vbTab & size, "FORMAT" & vbTab & "R*" & size, "CONTENT" & vbTab & "'CALCULATED'", "CONFIG" & vbTab & "'STATIONARY'"}
        Dim quoted As String = "'" & String.Join("' '", vars) & "'"
        If sections Is Nothing Then
            h.AddRange({"NDIMENS" & vbTab & "2", "DIMENS" & vbTab & vars.Length & vbTab & Steps, "GENLAB" & vbTab & "'" & name & "'",
                "VARIAB" & vbTab & quoted, "VARUNIT" & vbTab & units, "AXISLAB" & vbTab & "'Time'", "AXIUNIT" & vbTab & "T", "AXIMETH" & vbTab & "2"})
        Else
            h.AddRange({"NDIMENS" & vbTab & "3", "DIMENS" & vbTab & vars.Length & vbTab & "3" & vbTab & Steps, "GENLAB" & vbTab & "'" & name & "'",
                "VARIAB" & vbTab & quoted, "VARUNIT" & vbTab & units, "AXISLAB" & vbTab & "'Location'", "AXIUNIT" & vbTab & "L", "AXIMETH" & vbTab & "3",
                sections, "AXISLAB" & vbTab & "'Time'", "AXIUNIT" & vbTab & "T", "AXIMETH" & vbTab & "2"})
        End If
        h.AddRange({"MIN" & vbTab & "0.0", "STEP" & vbTab & "0.05", "NVARS" & vbTab & "0", "ULOADS" & vbTab & "0"})
        File.WriteAllLines(Path.Combine(folder, run & ".%" & ext), h)
        Using w As New BinaryWriter(File.Create(Path.Combine(folder, run & ".$" & ext)))
            For st = 0 To Steps - 1
                For sec = 1 To nsec
                    For v = 1 To vars.Length
                        Dim value As Double = 100000 * runIndex + 1000 * st + 100 * If(sections Is Nothing, 0, sec) + v
                        If r8 Then w.Write(value) Else w.Write(CSng(value))
                    Next
                Next
            Next
        End Using
    End Sub

    Function NewFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "b2b_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>Calls a private handler of the form, as its button's Click does.</summary>
    Sub Click(form As binary2bianry, handler As String)
        GetType(binary2bianry).GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, {form, EventArgs.Empty})
    End Sub

    Function Field(form As binary2bianry, name As String) As Object
        Return GetType(binary2bianry).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form)
    End Function

    ''' <summary>
    ''' Runs the action while a timer closes every open form other than the test's own, as a user
    ''' answers a message box; onDialog sees each such form first. Returns how many were answered.
    ''' </summary>
    Function Answering(action As Action, Optional onDialog As Action(Of Form) = Nothing) As Integer
        Dim answered As Integer = 0
        Using timer As New Timer With {.Interval = 200}
            AddHandler timer.Tick, Sub()
                                       For Each dialog As Form In Application.OpenForms.Cast(Of Form).ToList()
                                           If TypeOf dialog Is binary2bianry Then Continue For
                                           If onDialog IsNot Nothing Then onDialog(dialog)
                                           dialog.Close()
                                           answered += 1
                                       Next
                                   End Sub
            timer.Start()
            action()
        End Using
        Return answered
    End Function
End Module
