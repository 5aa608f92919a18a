''' <summary>
''' Drives Form1 through its buttons and menu item in xUnit facts, each against a fresh, randomly
''' named temporary folder that the constructor creates and Dispose deletes. Answer is the hub: it
''' runs a click or startup while a timer hands each modal form that appears to a reply and closes
''' any form still open afterwards. Remove builds on Answer to read back the message box caption and
''' text after the remove button runs, and MakeUpdateFolder lays out the $SystemUpdate folders that
''' the removal facts check.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each fact, so each fact gets its own uniquely named folder
    ''' under the temp path.
    ''' </summary>
    Private ReadOnly GamesFolder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
    Private ReadOnly MainForm As New Form1

    Public Sub New()
        IO.Directory.CreateDirectory(GamesFolder)
        ' The form is shown because PerformClick does nothing on a button that cannot be selected,
        ' as on a hidden form.
        MainForm.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        MainForm.Close()
        ' The recursive delete also clears any folders a fact left behind.
        IO.Directory.Delete(GamesFolder, True)
    End Sub

    'Runs the action and hands each modal form that it opens beside MainForm to Reply on the UI thread;
    'a form still open on the next tick is closed, so that no test can hang. Returns the form it answered.
    Private Function Answer(ByVal action As Action, ByVal reply As Action(Of Form)) As Form
        Dim answered As Form = Nothing
        Dim ticker As New Timer With {.Interval = 100}
        AddHandler ticker.Tick, Sub()
                                    ' The list is copied first because closing a form changes
                                    ' Application.OpenForms during the loop.
                                    For Each open As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                        If open Is MainForm Then Continue For
                                        ' On the first sight of a form, the form is answered; a
                                        ' second sight means the reply left it open, so it is
                                        ' closed.
                                        If open Is answered Then open.Close() Else answered = open : reply(open)
                                    Next
                                End Sub
        ticker.Start()
        Try
            action()
        Finally
            ' Disposing stops the timer, so it cannot act on the forms of a later fact.
            ticker.Dispose()
        End Try
        Return answered
    End Function

    'The message box: its caption and its text (a private field of Mono's message box form).
    Private Function Remove() As String()
        Dim box As Form = Answer(AddressOf MainForm.RemoveButton.PerformClick, Sub(open) open.Close())
        Dim text As Object = box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box)
        Return New String() {box.Text, text}
    End Function

    Private Function MakeUpdateFolder(ByVal ParamArray parts As String()) As String
        ' With no parts, Path.Combine of an empty array gives an empty string, so the folder sits
        ' directly in GamesFolder; with "Game", the path is GamesFolder\Game\$SystemUpdate.
        Dim folder As String = IO.Path.Combine(GamesFolder, IO.Path.Combine(parts), "$SystemUpdate")
        IO.Directory.CreateDirectory(folder)
        IO.File.WriteAllText(IO.Path.Combine(folder, "update.bin"), "x")
        ' The read-only file means each folder the asserts find gone was removed despite a
        ' protected file inside it.
        IO.File.SetAttributes(IO.Path.Combine(folder, "update.bin"), IO.FileAttributes.ReadOnly)
        Return folder
    End Function

    <Fact>
    Public Sub StartOpensForm1AsMainWindow()
        ' Answer closes the first form that Run opens, which ends Run, and returns that form for
        ' the asserts.
        Dim window As Form = Answer(Sub() Call New Update_Remove.My.MyApplication().Run(New String() {}), Sub(open) open.Close())
        Assert.IsType(Of Form1)(window)
        Assert.Equal("Update Remove", window.Text)
    End Sub

    <Fact>
    Public Sub SelectGamesFolderTakesTheChosenFolderOnOkOnly()
        MainForm.FolderBrowserDialog1.SelectedPath = GamesFolder
        ' Accepting keeps the preset SelectedPath, so both FilePath and the text box take
        ' GamesFolder.
        Answer(AddressOf MainForm.SelectButton.PerformClick, Sub(dialog) dialog.AcceptButton.PerformClick())
        Assert.Equal(GamesFolder, MainForm.FilePath)
        Assert.Equal(GamesFolder, MainForm.DisplayTextBox.Text)

        MainForm.FolderBrowserDialog1.SelectedPath = IO.Path.GetTempPath()
        ' Cancelling must leave both values from the earlier accept unchanged, even though
        ' SelectedPath now differs.
        Answer(AddressOf MainForm.SelectButton.PerformClick, Sub(dialog) dialog.CancelButton.PerformClick())
        Assert.Equal(GamesFolder, MainForm.FilePath)
        Assert.Equal(GamesFolder, MainForm.DisplayTextBox.Text)
    End Sub

    <Fact>
    Public Sub RemoveTakesTheChosenFoldersOwnUpdateFolderOnly()
        Dim own As String = MakeUpdateFolder()
        IO.Directory.CreateDirectory(IO.Path.Combine(own, "Inner"))
        Dim inGame As String = MakeUpdateFolder("Game")
        MainForm.FilePath = GamesFolder
        ' With an update folder directly in the chosen folder, the one inside Game is left alone
        ' and the count is 1.
        Assert.Equal(New String() {"Removed 1 Removed", "1 $SystemUpdate folders removed"}, Remove())
        Assert.False(IO.Directory.Exists(own))
        Assert.True(IO.Directory.Exists(inGame))
    End Sub

    <Fact>
    Public Sub RemoveTakesTheSubfoldersUpdateFoldersOneLevelDeepAndCountsEachClickFromZero()
        Dim first As String = MakeUpdateFolder("First")
        Dim second As String = MakeUpdateFolder("Second")
        Dim deeper As String = MakeUpdateFolder("Third", "Deeper")
        MainForm.FilePath = GamesFolder
        ' First and Second give 2, while Third\Deeper\$SystemUpdate is two levels down and is
        ' kept.
        Assert.Equal(New String() {"Removed 2 Removed", "2 $SystemUpdate folders removed"}, Remove())
        Assert.False(IO.Directory.Exists(first) Or IO.Directory.Exists(second))
        Assert.True(IO.Directory.Exists(deeper))
        ' A second click finds nothing left and reports 0, not a running total of 2.
        Assert.Equal("0 $SystemUpdate folders removed", Remove()(1))
    End Sub

    <Fact>
    Public Sub RemoveSaysWhatWentWrong()
        ' FilePath is never set here, so the click fails and the box reports the error.
        Dim reply As String() = Remove()
        Assert.Equal("Error", reply(0))
        Assert.StartsWith("An error happened : " & Environment.NewLine, reply(1))
    End Sub

    <Fact>
    Public Sub AboutShowsTheProgramsNameAndVersionEachTime()
        Dim version As String = "Version " & GetType(Form1).Assembly.GetName().Version.ToString
        ' Opening the box twice checks that the labels are filled on each load, not only the
        ' first.
        For Each time As Integer In {1, 2}
            Dim box As AboutBox1 = Answer(AddressOf MainForm.AboutToolStripMenuItem.PerformClick, Sub(about) about.AcceptButton.PerformClick())
            Assert.Equal("Update Remove", box.ProductNameLabel.Text)
            Assert.Equal(version, box.VersionLabel.Text)
            Assert.Equal(DialogResult.OK, box.DialogResult)
        Next
    End Sub
End Class
