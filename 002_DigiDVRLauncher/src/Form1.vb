Imports System.IO

Public Class Form1
    Dim projectfolder As String
    Dim projectfile As String

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Opens the dialog at the folder already typed, so browsing starts from the last choice.
        FolderBrowserDialog1.SelectedPath = txtProjectFolder.Text
        FolderBrowserDialog1.Description = "Select the project folder."
        If FolderBrowserDialog1.ShowDialog = DialogResult.OK Then
            txtProjectFolder.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        projectfolder = txtProjectFolder.Text

        ' The path is set even if the file does not exist, so DigiDVR still receives it as its
        ' argument.
        projectfile = Path.Combine(projectfolder, "Project.xml")
        If File.Exists(projectfile) Then

            Dim tfile As String = Path.Combine(Path.GetDirectoryName(projectfile), "temp.xml")
            Dim myID As String = nudID.Value.ToString

            Using reader As New StreamReader(projectfile), writer As New StreamWriter(tfile)
                While reader.Peek >= 0
                    Dim ln As String = reader.ReadLine
                    ' Lines are matched by substring, not by parsing the XML. Each matching line
                    ' is replaced whole with a fixed-indent element, so any other text on that
                    ' line is dropped.
                    If ln.Contains("<ModemTypeID>") Then
                        ln = "  <ModemTypeID>" + myID + "</ModemTypeID>"
                    End If
                    Console.WriteLine(ln)
                    writer.WriteLine(ln)
                End While
                reader.Close()
                writer.Close()
            End Using
            ' Overwrites the original with the rewritten copy, then removes the temporary file.
            FileIO.FileSystem.CopyFile(tfile, projectfile, True)
            FileIO.FileSystem.DeleteFile(tfile)

        End If
        Try
            ' okay to start

            Dim prn As New ProcessStartInfo
            prn.FileName = Path.Combine(Application.StartupPath, "DigiDVR.exe") ' look in the same directory as this launcher program
            If File.Exists(prn.FileName) Then
                ' Quoted, so a path with spaces reaches DigiDVR as one argument.
                prn.Arguments = """" + projectfile + """"
                Process.Start(prn)
            Else
                MessageBox.Show("DigiDVR executable not found. Make sure the launcher and executable are in the same folder.")
            End If

        Catch ex As Exception
            MessageBox.Show("Unknown error." + ex.Message)
        Finally
            ' Runs whether the program was started, was not found, or the start threw.
            Me.Close() ' launcher no longer needed...
        End Try

    End Sub
End Class
