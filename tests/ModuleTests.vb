''' <summary>
''' The settings tool in Module1, reached from Form1's menu as the program joins them, or by its
''' own Run and launch.
''' </summary>
Public Class ModuleTests

    ''' <summary>ConfDir\&lt;subfolder&gt;\&lt;version&gt;\user.config holding its version, for each version.</summary>
    Private Shared Function Versions(ByVal ParamArray vers As String()) As String
        ' Each version folder gets a user.config whose text is its version, so a copied file can
        ' be traced by its content.
        Dim dirT = Path.Combine(ConfDir, "SimpleWebBrowser.exe_Url_test")
        For Each v In vers
            Directory.CreateDirectory(Path.Combine(dirT, v))
            File.WriteAllText(Path.Combine(dirT, v, "user.config"), v)
        Next
        Return dirT
    End Function

    <Fact>
    Public Sub DeleteSettingsRemovesTheFolderOnlyAfterYes()
        Dim frm = Start()
        Versions("1")
        ' The four answers match the four messages in order: the notice, the exit question, the
        ' delete question and the restart question.
        Answer(DialogResult.OK)
        Answer(DialogResult.Yes)
        Answer(DialogResult.Yes)
        Answer(DialogResult.No)
        frm.設定ファイルを削除するToolStripMenuItem.PerformClick()
        Assert.Equal({"設定ファイルの削除をする前にSimpleWebBrowserを終了してください", "終了しますか？",
                      "SimpleebBrowserの設定ファイルを削除します。よろしいですか?",
                      "処理が完了しました。" & vbCrLf & "SimpleWebBrowserを再起動しますか?"}, Shown)
        ' The whole settings folder is gone, not only the version folders.
        Assert.False(Directory.Exists(ConfDir))
        Assert.True(Pump(5000, Function() frm.IsDisposed))
        Versions("1")
        ' Called directly with No, del leaves the folder in place.
        Answer(DialogResult.No)
        Module1.del()
        Assert.True(Directory.Exists(ConfDir))
    End Sub

    <Fact>
    Public Sub MigrateFromTheMenuCopiesTheOldVersionsSettings()
        Dim frm = Start()
        Dim dirT = Versions("1.0.0.0", "2.0.0.0")
        Directory.CreateDirectory(Path.Combine(ConfDir, "SimpleWebBrowser.exe_Url_other", "2.0.0.0"))
        ' The two Dialog4 entries give the source version and then the target version.
        Answer(DialogResult.OK, Sub(f) CType(f, Dialog4).TextBox1.Text = "1.0.0.0")
        Answer(DialogResult.OK, Sub(f) CType(f, Dialog4).TextBox1.Text = "2.0.0.0")
        Answer(DialogResult.OK)
        Answer(DialogResult.Yes)
        Answer(DialogResult.Yes)
        Answer(DialogResult.No)
        frm.以前のバージョンの設定を移行するToolStripMenuItem.PerformClick()
        Assert.Equal("1.0.0.0", File.ReadAllText(Path.Combine(dirT, "2.0.0.0", "user.config")))
        Assert.Equal("バージョン1.0.0.0の設定ファイルを2.0.0.0に移行します。よろしいですか?", Shown(2))
        Assert.True(Pump(5000, Function() frm.IsDisposed))
    End Sub

    <Fact>
    Public Sub MigrateChangesNothingOnCancel_ANewVersionGetsTheSettings()
        Dim frm = Start()
        Dim dirT = Versions("1", "2")
        ' A Cancel at the first dialog, and then at the second, shows no message box and leaves
        ' the target file unchanged.
        Answer(DialogResult.Cancel)
        frm.以前のバージョンの設定を移行するToolStripMenuItem.PerformClick()
        Answer(DialogResult.OK, Sub(f) CType(f, Dialog4).TextBox1.Text = "1")
        Answer(DialogResult.Cancel)
        frm.以前のバージョンの設定を移行するToolStripMenuItem.PerformClick()
        Assert.Equal(0, Unanswered())
        Assert.Empty(Shown)
        Assert.Equal("2", File.ReadAllText(Path.Combine(dirT, "2", "user.config")))
        frm.Dispose()
        Answer(DialogResult.Yes)
        Answer(DialogResult.No)
        ' Run with source "2" and target "3" asks once and offers a restart, two messages in all;
        ' afterwards folder 3 holds "2".
        Module1.Run("loc", "Move", "2", "3")
        Assert.Equal(2, Shown.Count)
        Assert.Equal("2", File.ReadAllText(Path.Combine(dirT, "3", "user.config")))
        ' With no folder holding the source version, the copy fails and says so.
        Directory.Delete(dirT, True)
        Answer(DialogResult.Yes)
        Answer(DialogResult.OK)
        Answer(DialogResult.No)
        ' With the folder deleted, Shown gets the Yes question at index 2 and the copy error at
        ' index 3.
        Module1.Run("loc", "Move", "2", "3")
        Assert.StartsWith("ファイルをコピーできません", Shown(3))
    End Sub

    <Fact>
    Public Sub LaunchStartsTheProgramOnlyAfterYes()
        ' The stub named SimpleWebBrowser.exe records its arguments when started. After No no args
        ' file appears within one second, and after Yes one appears.
        Dim exe = Script("SimpleWebBrowser.exe")
        Shown.Clear()
        Answer(DialogResult.No)
        Module1.launch(Path.GetDirectoryName(exe), True)
        Assert.Equal({"処理が完了しました。" & vbCrLf & "SimpleWebBrowserを起動しますか?"}, Shown)
        Assert.False(Pump(1000, Function() File.Exists(exe & ".args")))
        Answer(DialogResult.Yes)
        Module1.launch(Path.GetDirectoryName(exe), True)
        Assert.True(Pump(5000, Function() File.Exists(exe & ".args")))
    End Sub

End Class
