''' <summary>Record_input_information and the restore at start, through the kernel32 stand-in.</summary>
Public Class RecordTests
    ''' <summary>
    ''' InFolder makes folder the process's current directory only while the action runs and puts
    ''' the old one back in Finally, even if the action throws. It returns subs\One-Click.ini under
    ''' that folder, so the tests read the ini file exactly where a handler resolving it from the
    ''' current directory would find it.
    ''' </summary>
    Private Shared Function InFolder(folder As String, action As Action) As String
        Dim before As String = Environment.CurrentDirectory
        Environment.CurrentDirectory = folder
        Try
            action()
        Finally
            Environment.CurrentDirectory = before
        End Try
        Return Path.Combine(folder, "subs", "One-Click.ini")
    End Function

    <Fact>
    Sub RecordWritesBothFoldersIntoTheShippedFile()
        Dim folder As String = NewFolder()
        Directory.CreateDirectory(Path.Combine(folder, "subs"))
        ' The file is copied from the test output folder, so recording starts from the file as
        ' shipped rather than from an empty one.
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "subs", "One-Click.ini"), Path.Combine(folder, "subs", "One-Click.ini"))
        Using form As New binary2bianry
            form.txt_dir_in.Text = "/data/in"
            form.txt_dir_out.Text = "/data/out"
            Dim ini As String = InFolder(folder, Sub() Click(form, "btn_rii_Click"))
            Assert.Equal({"[data_exchange]", "dir_in_path=/data/in", "dir_out_path=/data/out"}, File.ReadAllLines(ini))
            Assert.StartsWith("Information is record at:" & vbCrLf, form.lb_record.Text)
        End Using
    End Sub

    <Fact>
    Sub RestoreReadsRecordedFoldersAndEmptiesMissingOnes()
        Dim folder As String = NewFolder()
        Directory.CreateDirectory(Path.Combine(folder, "subs"))
        ' dir_out_path sits under another section, and dir_in_path has spaces around "=". The
        ' asserts expect only keys under [data_exchange] to count, the value to be trimmed while
        ' its inner space stays, and a key missing from that section to give an empty box.
        File.WriteAllText(Path.Combine(folder, "subs", "One-Click.ini"), "[other]" & vbCrLf & "dir_out_path=/wrong" & vbCrLf & "[data_exchange]" & vbCrLf & "dir_in_path = /data/in 1" & vbCrLf)
        Using form As New binary2bianry
            InFolder(folder, Sub() recordii.process_read_rii(form.txt_dir_in, form.txt_dir_out))
            Assert.Equal("/data/in 1", form.txt_dir_in.Text)
            Assert.Equal("", form.txt_dir_out.Text)
            ' A new folder has no subs\One-Click.ini, so the restore must empty the box that the
            ' previous call filled.
            InFolder(NewFolder(), Sub() recordii.process_read_rii(form.txt_dir_in, form.txt_dir_out))
            Assert.Equal("", form.txt_dir_in.Text)
        End Using
    End Sub
End Class
