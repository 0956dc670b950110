Module var_sections
    ''' <summary>
    ''' Header index 9 is the quoted section name and index 15 the item list. Entries are appended
    ''' to var_sections, which must not be Nothing.
    ''' </summary>
    Public Sub process_var_sections(ByRef var_sections() As String, ByVal strtxt() As String)
        'examine the string contains 'station' or not.
        '-Station should be treated differently:    SECNAM 'Tower member loads - local coordinates'
        'we should list all the section name before collapse the section names: e.g., tower members
        '
        Dim SecName As String = strtxt(9)
        ' Tabs are kept here, unlike the v48 variant. Only a piece that is exactly one tab is
        ' dropped, and tab-separated names stay joined in one piece.
        Dim varSec As String = strtxt(15)

        ' Text between the first and last apostrophe. A line without one makes Remove raise an
        ' error.
        SecName = SecName.Substring(SecName.IndexOf("'") + 1)
        SecName = SecName.Remove(SecName.LastIndexOf("'"))

        ' These sections quote their items because the items can contain spaces.
        If SecName = "Tower member loads - local coordinates" Or _
           SecName = "Water particle kinematics" Or _
           SecName = "Support Structure deflections" Or _
           SecName = "Support Structure velocities" Or _
           SecName = "Support Structure accelerations" Then
            SecName = "1"
        End If

        If SecName = "1" Then 'this section in (apostrophe)
            Dim varSec_apostrophe() As String = varSec.Split("'")

            ' Piece 0 precedes the first quote. Separator pieces start with a space or tab and are
            ' dropped by their first character.
            For i = 1 To varSec_apostrophe.Length - 1
                If varSec_apostrophe(i) <> Nothing AndAlso (Asc(varSec_apostrophe(i)) <> 32 And Asc(varSec_apostrophe(i)) <> 9) Then
                    ReDim Preserve var_sections(var_sections.Length)
                    var_sections(var_sections.Length - 1) = varSec_apostrophe(i)
                End If
            Next
        Else                  'this section no apostrophe
            Dim varSec_space() As String = varSec.Split(" ")

            ' Piece 0 is the keyword. Empty pieces from repeated spaces are skipped.
            For i = 1 To varSec_space.Length - 1
                If varSec_space(i) <> " " And varSec_space(i) <> vbTab And varSec_space(i) <> Nothing Then
                    ReDim Preserve var_sections(var_sections.Length)
                    var_sections(var_sections.Length - 1) = varSec_space(i)
                End If
            Next
        End If
    End Sub
End Module
