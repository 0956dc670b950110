Imports System.IO
Module recordii
    Private Declare Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
    Private Declare Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    ''' <summary>
    ''' Stores lpString under the key. The result is the Win32 return value, where zero means
    ''' failure.
    ''' </summary>
    Public Function WriteINI(ByVal Section As String, ByVal KeyName As String, ByVal lpString As String, ByVal FileName As String) As Long

        WriteINI = WritePrivateProfileString(Section, KeyName, lpString, FileName)
    End Function
    '从INI文件中读取设置信息
    Public Function GetINI(ByVal Section As String, ByVal KeyName As String, ByVal lpDefault As String, ByVal FileName As String) As String
        '读取时指定缺省值lpDefault和读取文件名FileName
        Dim lpReturnedString As String
        ' A 256-character buffer of nulls. The API null-terminates what it copies, so at most 255
        ' characters of a value come back and longer values are truncated.
        lpReturnedString = LSet(vbNullChar, 256)
        ' When the key or file is missing, lpDefault is copied instead. The result is cut at the
        ' first null, so it never carries the buffer padding.
        GetPrivateProfileString(Section, KeyName, lpDefault, lpReturnedString, Len(lpReturnedString), FileName)
        'GetPrivateProfileString返回真正读取到的字符串数。
        '如果未读到，则为缺省值数lpDefault。
        GetINI = Left(lpReturnedString, InStr(lpReturnedString, Chr(0)) - 1)
    End Function
    Public Sub process_write_rii(ByVal txt_dir_in As TextBox, ByVal txt_dir_out As System.Windows.Forms.TextBox, ByVal lb_record As Label)
        ' The path comes from the current working directory, not the executable's folder. Reads
        ' and writes only meet when both run from the same start directory. Section and key names
        ' must match process_read_rii. A zero return means the file was not written.
        Dim recorded As Boolean = WriteINI("data_exchange", "dir_in_path", txt_dir_in.Text, Directory.GetCurrentDirectory() & "\subs\One-Click.ini") <> 0
        recorded = WriteINI("data_exchange", "dir_out_path", txt_dir_out.Text, Directory.GetCurrentDirectory() & "\subs\One-Click.ini") <> 0 And recorded
        lb_record.Visible = True
        lb_record.Text = If(recorded, "Information is record at:", "Information is not recorded at:") & vbCrLf & Now
        lb_record.ForeColor = Color.BlueViolet

    End Sub

    Public Sub process_read_rii(ByVal txt_dir_in As System.Windows.Forms.TextBox, ByVal txt_dir_out As System.Windows.Forms.TextBox)
        ' A missing key or file gives "" because that is the default passed.
        txt_dir_in.Text = GetINI("data_exchange", "dir_in_path", "", Directory.GetCurrentDirectory() & "\subs\One-Click.ini")
        txt_dir_out.Text = GetINI("data_exchange", "dir_out_path", "", Directory.GetCurrentDirectory() & "\subs\One-Click.ini")
    End Sub
End Module
