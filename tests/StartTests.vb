''' <summary>
''' Starting the form with a recorded input folder but no key shows exactly one message, which the
''' timer closes. The form then ends up hidden, enable_index stays 0, and the recorded folder never
''' reaches txt_dir_in. The current directory is restored afterwards.
''' </summary>
Public Class StartTests
    <Fact>
    Sub StartWithoutKeyAnswersLicenceMessageAndCloses()
        Dim folder As String = NewFolder()
        Directory.CreateDirectory(Path.Combine(folder, "subs"))
        File.WriteAllText(Path.Combine(folder, "subs", "One-Click.ini"), "[data_exchange]" & vbCrLf & "dir_in_path=/recorded" & vbCrLf)
        Dim before As String = Environment.CurrentDirectory
        Environment.CurrentDirectory = folder
        Try
            Using form As New binary2bianry
                Dim answered As Integer = Answering(Sub() form.Show())
                Assert.Equal(1, answered)
                Assert.False(form.Visible)
                Assert.Equal(0, Field(form, "enable_index"))
                Assert.NotEqual("/recorded", form.txt_dir_in.Text)
            End Using
        Finally
            Environment.CurrentDirectory = before
        End Try
    End Sub
End Class
