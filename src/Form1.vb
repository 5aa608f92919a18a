Public Class Form1

    Friend FilePath As String
    Friend RemovedFoldersCount As Integer = 0

    Private Sub SelectButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectButton.Click
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            FilePath = FolderBrowserDialog1.SelectedPath
            DisplayTextBox.Text = FilePath
        End If
    End Sub

    Private Sub RemoveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveButton.Click
        Try
            If IO.Directory.Exists(FilePath & "\$SystemUpdate\") Then
                For Each FilesToRemove As String In IO.Directory.GetFiles(FilePath & "\$SystemUpdate\")
                    ' File.Delete refuses read-only files, so the flag is cleared first.
                    My.Computer.FileSystem.GetFileInfo(FilesToRemove).IsReadOnly = False
                    IO.File.Delete(FilesToRemove)
                Next
                ' Directory.Delete without the recursive flag only removes an empty folder, so the
                ' files are deleted first; a subfolder inside $SystemUpdate makes this throw.
                IO.Directory.Delete(FilePath & "\$SystemUpdate\")
                RemovedFoldersCount = RemovedFoldersCount + 1
            Else
                ' Subfolders are searched only when the selected folder has no $SystemUpdate
                ' itself, and only one level deep.
                For Each Folders As String In IO.Directory.GetDirectories(FilePath)
                    If IO.Directory.Exists(Folders & "\$SystemUpdate\") Then
                        For Each FilesToRemove As String In IO.Directory.GetFiles(Folders & "\$SystemUpdate\")
                            My.Computer.FileSystem.GetFileInfo(FilesToRemove).IsReadOnly = False
                            IO.File.Delete(FilesToRemove)
                        Next
                        IO.Directory.Delete(Folders & "\$SystemUpdate\")
                        RemovedFoldersCount = RemovedFoldersCount + 1
                    End If
                Next
            End If
            MessageBox.Show(RemovedFoldersCount & " $SystemUpdate folders removed", "Removed " & RemovedFoldersCount & " Removed", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("An error happened : " & System.Environment.NewLine & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            RemovedFoldersCount = 0
        End Try
        ' Reset so the next click counts from zero.
        RemovedFoldersCount = 0 'Reset the value
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutBox1.ShowDialog()
    End Sub
End Class
