''' <summary>
''' The jobs of the main window that need no page: start, bookmarks list, options, dialogs, exit.
''' </summary>
Public Class Form1Tests

    ''' <summary>
    ''' Each call builds a new settings object that reads what is currently saved, so checks see the
    ''' file rather than the form's live settings.
    ''' </summary>
    Private Shared Function Saved() As SWB.My.MySettings
        Return New SWB.My.MySettings
    End Function

    <Fact>
    Public Sub StartsWithDefaultsWithoutSettingsFile()
        Dim frm = Start()
        Assert.Equal(New Drawing.Size(720, 480), frm.Size)
        Assert.Equal(FormWindowState.Normal, frm.WindowState)
        Assert.Equal(0, frm.ToolStripComboBox1.Items.Count)
        Assert.False(frm.PrtChkToolStripMenuItem.Checked Or frm.AbDisposeToolStripMenuItem.Checked Or
                     frm.ポップアップブロックを利用するToolStripMenuItem.Checked Or frm.WaitDisToolStripMenuItem.Checked)
        Assert.Equal("Application Initialized.", frm.Label1.Text)
        Assert.Equal("http://", frm.adr.Text)
        Assert.True(Form1.bolInstInit1)
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub RestoresSavedBookmarksOptionsAndBounds()
        ' The throwaway start deletes any old folder, so the file holds only the values set here;
        ' the next start keeps it.
        Start().Dispose()
        Dim st = Saved()
        st.setBMName = New StringCollection From {"one", "two"}
        st.setBMUrl = New StringCollection From {"http://one/", "http://two/"}
        st.setBMCount = New StringCollection From {"1", "2"}
        st.setPrtChk = True
        st.setWaitDis = True
        st.setSizeWidth = 800
        st.setSizeHeight = 600
        st.setLocX = 30
        st.setLocY = 40
        st.Save()
        Dim frm = Start(keep:=True)
        Assert.Equal({"one", "two"}, frm.ToolStripComboBox1.Items.Cast(Of String)())
        Assert.True(frm.PrtChkToolStripMenuItem.Checked And frm.WaitDisToolStripMenuItem.Checked)
        Assert.False(frm.AbDisposeToolStripMenuItem.Checked Or frm.ポップアップブロックを利用するToolStripMenuItem.Checked)
        Assert.Equal(New Drawing.Size(800, 600), frm.Size)
        Assert.Equal(New Drawing.Point(30, 40), frm.DesktopLocation)
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub EmptyBookmarkListShowsPlaceholderWhileOpen()
        Dim frm = Start()
        Dim cb = frm.ToolStripComboBox1.ComboBox
        ' While the list is dropped down, an empty list shows a single placeholder item, which is
        ' removed again once it closes.
        cb.DroppedDown = True
        Pump(100)
        Assert.Equal({"項目がありません"}, frm.ToolStripComboBox1.Items.Cast(Of String)())
        cb.DroppedDown = False
        Pump(100)
        Assert.Equal(0, frm.ToolStripComboBox1.Items.Count)
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub SaveNowKeepsOptionsForTheNextStart()
        Dim frm = Start()
        frm.AbDisposeToolStripMenuItem.PerformClick()
        frm.ポップアップブロックを利用するToolStripMenuItem.PerformClick()
        Answer(DialogResult.OK)
        ' The save confirms with one message. Each Saved() call re-reads the file, so the checks
        ' show only the two options just turned on were stored.
        frm.設定を今すぐ保存するToolStripMenuItem.PerformClick()
        Assert.Equal({"設定を保存しました"}, Shown)
        Assert.True(Saved().setAbDispose And Saved().setPopBlock)
        Assert.False(Saved().setPrtChk Or Saved().setWaitDis)
        frm.Dispose()
        ' Restarting with keep set shows the saved options checked again.
        frm = Start(keep:=True)
        Assert.True(frm.AbDisposeToolStripMenuItem.Checked And frm.ポップアップブロックを利用するToolStripMenuItem.Checked)
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub VersionInfoShowsVersionPathsAndMemory()
        Dim frm = Start()
        Dim labels As New List(Of String)
        ' The action copies Label1 to Label8 of the modal dialog before it is answered OK.
        Answer(DialogResult.OK, Sub(f) labels.AddRange(From i In Enumerable.Range(1, 8) Select f.Controls("Label" & i).Text))
        frm.バージョン情報ToolStripMenuItem.PerformClick()
        Assert.Equal("Version : " & GetType(Form1).Assembly.GetName().Version.ToString, labels(0))
        Assert.Equal("File Location : " & Path.GetDirectoryName(GetType(Form1).Assembly.Location), labels(1))
        ' No settings file exists yet, because Start deleted the folder.
        Assert.StartsWith("Settings File : " & vbCrLf & "設定ファイルは作成されていません。", labels(2))
        Assert.StartsWith("Windows Version : ", labels(3))
        Assert.Matches("^Available Physical Memory : \d+MB$", labels(4))
        Assert.Matches("^Available Virtual Memory : \d+MB$", labels(5))
        Assert.Matches("^Total Physical Memory : \d+MB$", labels(6))
        Assert.Matches("^Total Virtual Memory : \d+MB$", labels(7))
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub PageInfoShowsEachTabFromSharedFields()
        Dim frm = Start()
        ' Start resets the shared fields of tabs 2 to 5 only. Setting tab 3's fields by hand shows
        ' the dialog reads them, while tab 1 is still fresh after start.
        Form1.bolInstInit3 = False
        Form1.wb3title = "Third"
        Form1.wb3url = "http://third/"
        Dim labels As New List(Of String)
        Answer(DialogResult.OK, Sub(f) labels.AddRange(From i In Enumerable.Range(1, 5) Select f.Controls("Label" & i).Text))
        frm.ページ情報ToolStripMenuItem.PerformClick()
        Assert.Equal("TabPage1" & vbCrLf & "    ページは開かれていません", labels(0))
        Assert.Equal("TabPage3" & vbCrLf & "    タイトル : Third" & vbCrLf & "    アドレス : http://third/", labels(2))
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub ExitYesWaitsThenSavesBoundsAndEnds()
        Dim frm = Start()
        frm.Size = New Drawing.Size(810, 610)
        frm.DesktopLocation = New Drawing.Point(50, 60)
        Answer(DialogResult.Yes)
        ' After Yes, the wait screen must appear within one second and the form must be disposed
        ' within five. Then the saved file holds the new size 810 by 610 and the location 50, 60.
        frm.終了ToolStripMenuItem.PerformClick()
        Assert.Equal({"終了しますか？"}, Shown)
        Assert.True(Pump(1000, Function() Application.OpenForms.OfType(Of SplashScreen2).Any()))
        Assert.True(Pump(5000, Function() frm.IsDisposed))
        Dim st = Saved()
        Assert.Equal({810, 610, 50, 60}, {st.setSizeWidth, st.setSizeHeight, st.setLocX, st.setLocY})
    End Sub

    <Fact>
    Public Sub ExitNoFromMenuOrCloseBoxKeepsWindow()
        Dim frm = Start()
        Answer(DialogResult.No)
        ' Both the menu item and a plain Close ask for confirmation; with No each time, two
        ' messages show and the window stays open.
        frm.ToolStripMenuItem1.PerformClick()
        Answer(DialogResult.No)
        frm.Close()
        ' The pause allows for any delayed close before the window is checked.
        Pump(3500)
        Assert.Equal(2, Shown.Count)
        Assert.False(frm.IsDisposed)
        Assert.True(frm.Visible)
        frm.Dispose()
    End Sub

End Class
