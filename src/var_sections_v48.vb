Module var_sections_v48
    ''' <summary>
    ''' Header index 9 is the quoted section name and index 15 the list of items. Entries are
    ''' appended after what var_sections already holds, so it must not be Nothing.
    ''' </summary>
    Public Sub process_var_sections_v48(ByRef var_sections() As String, ByVal strtxt() As String)
        'examine the string contains 'station' or not.
        '-Station should be treated differently:    SECNAM 'Tower member loads - local coordinates'
        'we should list all the section name before collapse the section names: e.g., tower members
        '
        Dim SecName As String = strtxt(9)
        ' Tabs become spaces here, so tab-separated items split like space-separated ones.
        Dim varSec As String = strtxt(15).Replace(vbTab, " ")

        ' Keeps the text between the first and last apostrophe. If the line has no apostrophe,
        ' LastIndexOf gives -1 and Remove raises an error.
        SecName = SecName.Substring(SecName.IndexOf("'") + 1)
        SecName = SecName.Remove(SecName.LastIndexOf("'"))

        ' These sections list items in apostrophes because the items can contain spaces.
        If SecName = "Tower member loads - local coordinates" Or _
           SecName = "Water particle kinematics" Or _
           SecName = "Support Structure deflections" Or _
           SecName = "Support Structure velocities" Or _
           SecName = "Support Structure accelerations" Then
            SecName = "1"
        End If

        If SecName = "1" Then 'this section in (apostrophe)
            Dim varSec_apostrophe() As String = varSec.Split("'")
            ' Piece 0 is the text before the first quote and is skipped. The pieces between quoted
            ' items start with a space or tab and are dropped. Only the first character is
            ' checked.
            For i = 1 To varSec_apostrophe.Length - 1
                If varSec_apostrophe(i) <> Nothing AndAlso (Asc(varSec_apostrophe(i)) <> 32 And Asc(varSec_apostrophe(i)) <> 9) Then
                    ReDim Preserve var_sections(var_sections.Length)
                    var_sections(var_sections.Length - 1) = varSec_apostrophe(i)
                End If
            Next
        Else                  'this section no apostrophe
            Dim varSec_space() As String = varSec.Split(" ")
            ' Piece 0 is the leading keyword. Empty pieces from repeated spaces are dropped.
            For i = 1 To varSec_space.Length - 1
                If varSec_space(i) <> " " And varSec_space(i) <> vbTab And varSec_space(i) <> Nothing Then
                    ReDim Preserve var_sections(var_sections.Length)
                    var_sections(var_sections.Length - 1) = varSec_space(i)
                End If
            Next
        End If

    End Sub
End Module
