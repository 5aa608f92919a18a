''' <summary>
''' Lets the user pick a folder, then deletes a "$SystemUpdate" folder found directly inside it or,
''' failing that, inside each of its immediate subfolders, and reports how many were removed. The
''' picker handler stores the chosen path in FilePath, which the remove handler reads.
''' RemovedFoldersCount is shared between steps of one removal run and goes back to zero after each
''' click.
''' </summary>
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
            ' If the selected folder itself holds $SystemUpdate, its subfolders are not searched
            ' at all.
            If IO.Directory.Exists(FilePath & "\$SystemUpdate\") Then
                For Each FilesToRemove As String In IO.Directory.GetFiles(FilePath & "\$SystemUpdate\", "*", IO.SearchOption.AllDirectories)
                    ' The read-only flag is cleared first because File.Delete refuses read-only
                    ' files.
                    My.Computer.FileSystem.GetFileInfo(FilesToRemove).IsReadOnly = False
                    IO.File.Delete(FilesToRemove)
                Next
                ' The files in subfolders are cleared and deleted too, so that the recursive Delete
                ' then only has emptied subfolders to take with $SystemUpdate.
                IO.Directory.Delete(FilePath & "\$SystemUpdate\", True)
                RemovedFoldersCount = RemovedFoldersCount + 1
            Else
                ' GetDirectories without a search option lists one level only, so a $SystemUpdate
                ' nested deeper is not found.
                For Each Folders As String In IO.Directory.GetDirectories(FilePath)
                    If IO.Directory.Exists(Folders & "\$SystemUpdate\") Then
                        For Each FilesToRemove As String In IO.Directory.GetFiles(Folders & "\$SystemUpdate\", "*", IO.SearchOption.AllDirectories)
                            My.Computer.FileSystem.GetFileInfo(FilesToRemove).IsReadOnly = False
                            IO.File.Delete(FilesToRemove)
                        Next
                        IO.Directory.Delete(Folders & "\$SystemUpdate\", True)
                        RemovedFoldersCount = RemovedFoldersCount + 1
                    End If
                Next
            End If
            MessageBox.Show(RemovedFoldersCount & " $SystemUpdate folders removed", "Removed " & RemovedFoldersCount & " Removed", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("An error happened : " & System.Environment.NewLine & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' On an error, folders already deleted earlier in this run stay deleted but go
            ' unreported.
            RemovedFoldersCount = 0
        End Try
        ' The count is reset on both paths, so each message reports only that click's removals.
        RemovedFoldersCount = 0 'Reset the value
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutBox1.ShowDialog()
    End Sub
End Class
