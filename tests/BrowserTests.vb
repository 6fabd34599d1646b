''' <summary>
''' The jobs that load pages, through the stand-in engine (MONO_BROWSER_ENGINE=webkit) and pages
''' that the tests write as files.
''' </summary>
Public Class BrowserTests

    ''' <summary>
    ''' Puts the address in the bar and clicks navigate, then pumps up to ten seconds until tab 1's
    ''' status label names it. It only checks tab 1, so it fits loads into the first tab.
    ''' </summary>
    Private Shared Function Go(ByVal frm As Form1, ByVal url As String) As Boolean
        frm.adr.Text = url
        frm.butNavigate.PerformClick()
        Return Loaded(frm.Label1, url)
    End Function

    ''' <summary>
    ''' The first click turns the scheme check on, so a file: address is refused with a message and
    ''' tab 1 stays fresh. A second click turns it off, and the same address then loads, clears the
    ''' flag and hides the bar.
    ''' </summary>
    <Fact>
    Public Sub AddressLoadsInSelectedTabUnlessSchemeIsRefused()
        Dim frm = Start()
        Dim url = Page("<html>a</html>")
        frm.PrtChkToolStripMenuItem.PerformClick()
        ' The answer is queued before the click that opens the message box, because the box is
        ' modal and the timer must answer it while the click's own loop runs.
        Answer(DialogResult.OK)
        frm.adr.Text = url
        frm.butNavigate.PerformClick()
        Assert.Equal({"This Program Cannot Use any Protocols but Except HTTP,HTTPS,and FTP!"}, Shown)
        ' Gives a refused navigation time to load anything anyway; the fresh flag must still be
        ' set afterwards.
        Pump(300)
        Assert.True(Form1.bolInstInit1)
        frm.PrtChkToolStripMenuItem.PerformClick()
        Assert.True(Go(frm, url))
        Assert.False(Form1.bolInstInit1)
        Assert.Equal(url, frm.wb1.Url.AbsoluteUri)
        Assert.False(frm.ProgressBar1.Visible)
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub BackForwardAndRefreshMoveInTheTabsHistory()
        Dim frm = Start()
        Dim a = Page("a"), b = Page("b")
        Go(frm, a)
        Go(frm, b)
        frm.butGoBack.PerformClick()
        Assert.True(Loaded(frm.Label1, a))
        frm.次に進むToolStripMenuItem.PerformClick()
        Assert.True(Loaded(frm.Label1, b))
        frm.前に戻るToolStripMenuItem.PerformClick()
        Assert.True(Loaded(frm.Label1, a))
        ' Clearing the label makes the refresh check meaningful, since otherwise Loaded would pass
        ' at once on the text left by the previous load.
        frm.Label1.Text = ""
        frm.butRefresh.PerformClick()
        Assert.True(Loaded(frm.Label1, a))
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub AboutBlankBlanksOrRebuildsTheTab()
        Dim frm = Start()
        Go(frm, Page("a"))
        ' A hand-set caption shows that loading about:blank puts the tab's caption back to its
        ' name.
        frm.TabPage1.Text = "Title"
        frm.butAb.PerformClick()
        Assert.True(Loaded(frm.Label1, "about:blank"))
        Assert.Equal("TabPage1", frm.TabPage1.Text)
        ' With this option on, the same button rebuilds tab 1's browser control instead of loading
        ' a page: a new wb1 object, the fresh flag and the reset status text.
        frm.AbDisposeToolStripMenuItem.PerformClick()
        Dim old = frm.wb1
        frm.butAb.PerformClick()
        Assert.NotSame(old, frm.wb1)
        Assert.True(Form1.bolInstInit1)
        Assert.Equal("タブを初期化しました", frm.Label1.Text)
        ' On a tab that is already fresh, the button only shows a message, answered OK here.
        Answer(DialogResult.OK)
        frm.butAb.PerformClick()
        Assert.Equal({"既に初期化されています"}, Shown)
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub ResetTabAfterWarningWaitsThenRebuilds()
        Dim frm = Start()
        Go(frm, Page("a"))
        frm.AbDisposeToolStripMenuItem.PerformClick()
        ' With both options on, the reset asks first (answered Yes) and shows the SplashScreen2
        ' wait, keeping the old control until the wait ends, at most five seconds here.
        frm.WaitDisToolStripMenuItem.PerformClick()
        Dim old = frm.wb1
        Answer(DialogResult.Yes)
        frm.インスタンス初期化ToolStripMenuItem.PerformClick()
        Assert.Equal("この操作により、このタブのWebBrowserコントロールは初期化され、起動直後の状態になります。操作を続行しますか?", Shown.Single())
        Assert.True(Application.OpenForms.OfType(Of SplashScreen2).Any())
        Assert.Same(old, frm.wb1)
        Assert.True(Pump(5000, Function() Not Application.OpenForms.OfType(Of SplashScreen2).Any()))
        Assert.NotSame(old, frm.wb1)
        Assert.True(Form1.bolInstInit1)
        ' A tab switch and a popup during the wait rebuild the tab that waited, at once.
        frm.ポップアップブロックを利用するToolStripMenuItem.PerformClick()
        Go(frm, Page("a"))
        old = frm.wb1
        ' This starts a new wait on tab 1. The tab switch and the popup page in tab 2 must then
        ' end it early: no wait screen, the old control disposed and a new one in TabPage1, while
        ' tab 2's control is untouched.
        frm.butAb.PerformClick()
        frm.TabControl1.SelectedTab = frm.TabPage2
        Dim old2 = frm.wb2
        frm.adr.Text = Page("<script>window.open('x.html')</script>")
        frm.butNavigate.PerformClick()
        ' A read-only bar marks the popup notice, so it shows the popup was seen within 2.5
        ' seconds.
        Assert.True(Pump(2500, Function() frm.adr.ReadOnly))
        Assert.False(Application.OpenForms.OfType(Of SplashScreen2).Any())
        Assert.True(old.IsDisposed)
        Assert.Same(frm.TabPage1, frm.wb1.Parent)
        Assert.Same(old2, frm.wb2)
        ' Another reset during the wait leaves no wait screen behind.
        Pump(3500)
        ' Two presses in a row on tab 2, the second while the first one's wait may still run.
        ' Afterwards no wait screen may remain, and tab 2 must hold a fresh control parented to
        ' TabPage2.
        frm.butAb.PerformClick()
        frm.butAb.PerformClick()
        Assert.True(Pump(5000, Function() Not Application.OpenForms.OfType(Of SplashScreen2).Any()))
        Assert.True(Form1.bolInstInit2)
        Assert.Same(frm.TabPage2, frm.wb2.Parent)
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub GoogleSearchGoesToTheSearchAddress()
        Dim frm = Start()
        frm.adr.Text = "mono"
        frm.butGSearch.PerformClick()
        ' The typed text is appended to a fixed search address, and Form1.wb1url records the
        ' result.
        Assert.True(Loaded(frm.Label1, "http://www.google.co.jp/search?hl=ja&q=mono"))
        Assert.Equal("http://www.google.co.jp/search?hl=ja&q=mono", Form1.wb1url)
        frm.adr.Text = "http://"
        frm.butGSearch.PerformClick()
        Assert.Equal("http://www.google.co.jp/search?hl=ja&q=", Form1.wb1url)
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub WindowsUpdateGoesToUpdateSite()
        Dim frm = Start()
        frm.WindowsUpdateToolStripMenuItem.PerformClick()
        ' The menu item needs no typed address; it loads the fixed update address into tab 1 and
        ' records it in wb1url.
        Assert.True(Loaded(frm.Label1, "http://update.microsoft.com"))
        Assert.Equal("http://update.microsoft.com", Form1.wb1url)
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub EachTabKeepsItsOwnAddress()
        Dim frm = Start()
        Dim a = Page("a"), b = Page("b")
        Go(frm, a)
        frm.TabControl1.SelectedTab = frm.TabPage2
        ' The short pump lets the tab-change handling refresh the bar before it is read. A fresh
        ' tab shows the bare prefix, and a used tab shows its last address.
        Pump(100)
        Assert.Equal("http://", frm.adr.Text)
        frm.adr.Text = b
        frm.butNavigate.PerformClick()
        Assert.True(Loaded(frm.Label2, b))
        frm.TabControl1.SelectedTab = frm.TabPage1
        Pump(100)
        Assert.Equal(a, frm.adr.Text)
        Assert.Equal(a, frm.wb1.Url.AbsoluteUri)
        frm.TabControl1.SelectedTab = frm.TabPage2
        Pump(100)
        Assert.Equal(b, frm.adr.Text)
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub ProgressAndBusyCursorFollowTheLoadingTab()
        Dim frm = Start()
        Dim url = Page(New String("x"c, 100000))
        Dim seen As New List(Of String)
        ' At each progress event this records the bar's visibility and whether the cursor is the
        ' busy one, as a pair such as "True True".
        AddHandler frm.wb1.ProgressChanged, Sub(s, e) seen.Add(frm.ProgressBar1.Visible & " " & (frm.Cursor Is Cursors.AppStarting))
        Assert.True(Go(frm, url))
        Assert.Contains("True True", seen)
        Assert.Equal("False False", seen.Last())
        Dim busy As New List(Of Boolean)
        AddHandler frm.wb2.ProgressChanged, Sub(s, e) busy.Add(frm.Cursor Is Cursors.AppStarting)
        Dim url2 = Page(New String("y"c, 100000))
        ' A load in tab 2 while tab 1 is selected must never set the busy cursor and must leave
        ' tab 1's status label alone.
        frm.wb2.Navigate(url2)
        Assert.True(Loaded(frm.Label2, url2))
        Assert.NotEmpty(busy)
        Assert.DoesNotContain(True, busy)
        Assert.DoesNotContain(url2, frm.Label1.Text)
        ' Leaving a new tab while its first page loads and coming back keeps the load in that tab.
        frm.TabControl1.SelectedTab = frm.TabPage3
        ' 65536 bytes is 16 chunks of 4096 at 250 ms each, about four seconds, so the load is
        ' still running during both tab switches.
        Dim url3 = Slow(65536)
        frm.adr.Text = url3
        frm.butNavigate.PerformClick()
        Assert.True(Pump(5000, Function() frm.ProgressBar3.Visible))
        frm.TabControl1.SelectedTab = frm.TabPage1
        Pump(100)
        frm.TabControl1.SelectedTab = frm.TabPage3
        Pump(100)
        ' Coming back must not treat tab 3 as fresh and rebuild it: no reset text, the flag stays
        ' cleared, the busy cursor returns and the load still finishes.
        Assert.NotEqual("タブを初期化しました", frm.Label3.Text)
        Assert.False(Form1.bolInstInit3)
        Assert.Same(Cursors.AppStarting, frm.Cursor)
        Assert.True(Loaded(frm.Label3, url3))
        ' A progress above the maximum, as browsers can report it, fills the bar.
        GetType(Form1).GetMethod("wb1_ProgressChanged", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
            Invoke(frm, {frm.wb1, New WebBrowserProgressChangedEventArgs(150, 100)})
        ' The handler is private, so reflection calls it; a reported 150 of 100 must leave the bar
        ' at its maximum of 100.
        Assert.Equal(100, frm.ProgressBar1.Value)
        frm.Dispose()
    End Sub

    ''' <summary>Serves one page of size bytes from a local port, 4 KB every 250 ms, with its Content-Length.</summary>
    Private Shared Function Slow(ByVal size As Integer) As String
        ' Port 0 lets the system pick a free port, which is read back from LocalEndpoint once the
        ' listener has started.
        Dim srv As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        srv.Start()
        Threading.ThreadPool.QueueUserWorkItem(
            Sub()
                Using c = srv.AcceptTcpClient(), s = c.GetStream()
                    ' Reads and discards one request, up to 4 KB, before answering.
                    s.Read(New Byte(4095) {}, 0, 4096)
                    ' HTTP/1.0 with a Content-Length header gives the full size up front; the body
                    ' is all zero bytes.
                    Dim head = Text.Encoding.ASCII.GetBytes("HTTP/1.0 200 OK" & vbCrLf & "Content-Length: " & size & vbCrLf & vbCrLf)
                    s.Write(head, 0, head.Length)
                    ' Integer division: 65536 gives 16 chunks, while a size below 4096 gives none.
                    For i = 1 To size \ 4096
                        Threading.Thread.Sleep(250)
                        s.Write(New Byte(4095) {}, 0, 4096)
                    Next
                End Using
                ' The listener stops after its one connection, so each address returned serves a
                ' single request.
                srv.Stop()
            End Sub)
        Return "http://localhost:" & CType(srv.LocalEndpoint, Net.IPEndPoint).Port & "/"
    End Function

    <Fact>
    Public Sub PopupBlockCancelsNewWindowAndShowsNotice()
        Dim frm = Start()
        Dim url = Page("<script>window.open('x.html')</script>")
        Dim cancels As New List(Of Boolean)
        ' Each NewWindow event appends its Cancel flag, so cancels(n) tells whether the n-th popup
        ' attempt ended up cancelled.
        AddHandler frm.wb1.NewWindow, Sub(s, e) cancels.Add(e.Cancel)
        Go(frm, url)
        Assert.True(Pump(2000, Function() cancels.Count = 1))
        Assert.False(cancels(0))
        Assert.Equal(url, frm.adr.Text)
        ' With blocking turned on, the refresh makes the page try the popup again.
        frm.ポップアップブロックを利用するToolStripMenuItem.PerformClick()
        frm.butRefresh.PerformClick()
        Assert.True(Pump(2000, Function() cancels.Count = 2))
        Assert.True(cancels(1))
        ' While the notice shows, the bar holds the notice text in cyan and dark red and is
        ' read-only. Within five seconds it must show the page address again and be editable.
        Assert.Equal("ポップアップウィンドウはブロックされました", frm.adr.Text)
        Assert.Equal({Drawing.Color.Cyan, Drawing.Color.DarkRed}, {frm.adr.BackColor, frm.adr.ForeColor})
        Assert.True(frm.adr.ReadOnly)
        Assert.True(Pump(5000, Function() frm.adr.Text = url))
        Assert.False(frm.adr.ReadOnly)
        ' Popups in a row keep the tab's address.
        frm.butRefresh.PerformClick()
        Assert.True(Pump(2000, Function() cancels.Count = 3))
        frm.butRefresh.PerformClick()
        Assert.True(Pump(2000, Function() cancels.Count = 4))
        Assert.True(Pump(8000, Function() frm.adr.Text = url))
        Assert.Equal(url, Form1.wb1url)
        ' Unchecking the option asks first; answering No shows exactly one message and keeps the
        ' option checked.
        Answer(DialogResult.No)
        frm.ポップアップブロックを利用するToolStripMenuItem.PerformClick()
        Assert.Single(Shown)
        Assert.True(frm.ポップアップブロックを利用するToolStripMenuItem.Checked)
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub AddBookmarkOnUsedTabOnly()
        Dim frm = Start()
        ' On a fresh tab no dialog opens, so the queued Cancel is left unanswered; Unanswered
        ' returns 1 and clears it.
        Answer(DialogResult.Cancel)
        frm.ブックマークに追加ToolStripMenuItem.PerformClick()
        Assert.Equal(1, Unanswered())
        Dim url = Page("a")
        Go(frm, url)
        Answer(DialogResult.Cancel)
        frm.ブックマークに追加ToolStripMenuItem.PerformClick()
        Assert.Equal(0, frm.ToolStripComboBox1.Items.Count)
        Dim fields As New List(Of Object)
        ' The action reads the dialog before editing it. Both boxes start with the page address,
        ' the second is read-only, and only the name is changed.
        Answer(DialogResult.OK, Sub(f)
                                    Dim dlg = CType(f, Dialog3)
                                    fields.AddRange({dlg.TextBox1.Text, dlg.TextBox2.Text, dlg.TextBox2.ReadOnly})
                                    dlg.TextBox1.Text = "Mine"
                                    dlg.OK_Button.PerformClick()
                                End Sub)
        frm.ブックマークに追加ToolStripMenuItem.PerformClick()
        Assert.Equal({url, url, True}, fields)
        Assert.Equal({"Mine"}, frm.ToolStripComboBox1.Items.Cast(Of String)())
        ' A new MySettings object reads what was saved, so these checks show the bookmark was
        ' written to the file, with its count stored as the string "1".
        Dim st As New SWB.My.MySettings
        Assert.Equal({"Mine"}, st.setBMName.Cast(Of String)())
        Assert.Equal({url}, st.setBMUrl.Cast(Of String)())
        Assert.Equal({"1"}, st.setBMCount.Cast(Of String)())
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' Start().Dispose() first clears any old settings folder. The three lists are then written in
    ''' parallel, and the form starts with keep set so it reads them. Example: two addresses give
    ''' names bm0 and bm1 with counts "1" and "2".
    ''' </summary>
    Private Shared Function WithBookmarks(ByVal ParamArray urls As String()) As Form1
        Start().Dispose()
        Dim st As New SWB.My.MySettings
        st.setBMName = New StringCollection
        st.setBMUrl = New StringCollection
        st.setBMCount = New StringCollection
        For i = 0 To urls.Length - 1
            st.setBMName.Add("bm" & i)
            st.setBMUrl.Add(urls(i))
            st.setBMCount.Add(i + 1)
        Next
        st.Save()
        Return Start(keep:=True)
    End Function

    <Fact>
    Public Sub OpenBookmarkInSelectedTab()
        Dim a = Page("a"), b = Page("b")
        Dim frm = WithBookmarks(a, b)
        ' Index 1 selects the second bookmark, so tab 1 loads b and takes the bookmark's name bm1
        ' as its title.
        frm.ToolStripComboBox1.SelectedIndex = 1
        frm.を開くToolStripMenuItem.PerformClick()
        Assert.True(Loaded(frm.Label1, b))
        Assert.Equal("bm1", Form1.wb1title)
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub DeleteBookmarkAfterConfirmation()
        Dim frm = WithBookmarks(Page("a"), Page("b"))
        frm.ToolStripComboBox1.SelectedIndex = 0
        ' Answering No leaves both entries. The question names the selected bookmark.
        Answer(DialogResult.No)
        frm.を削除ToolStripMenuItem.PerformClick()
        Assert.Equal({"ブックマークからbm0を削除してもよろしいですか?"}, Shown)
        Assert.Equal(2, frm.ToolStripComboBox1.Items.Count)
        frm.ToolStripComboBox1.SelectedIndex = 0
        Answer(DialogResult.Yes)
        ' After Yes only bm1 remains, and its stored count is renumbered from "2" to "1".
        frm.を削除ToolStripMenuItem.PerformClick()
        Assert.Equal({"bm1"}, frm.ToolStripComboBox1.Items.Cast(Of String)())
        Dim st As New SWB.My.MySettings
        Assert.Equal({"bm1"}, st.setBMName.Cast(Of String)())
        Assert.Equal({"1"}, st.setBMCount.Cast(Of String)())
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub InternetOptionsAsksRundll32ForTheControlPanel()
        Dim stub = Script("rundll32.exe")
        Dim path0 = Environment.GetEnvironmentVariable("PATH")
        ' The stub's folder goes first in PATH, using the Unix ":" separator, so a program started
        ' by the name rundll32.exe runs the script.
        Environment.SetEnvironmentVariable("PATH", Path.GetDirectoryName(stub) & ":" & path0)
        Dim frm = Start()
        frm.インターネットオプションToolStripMenuItem1.PerformClick()
        Assert.True(Pump(5000, Function() File.Exists(stub & ".args")))
        ' PATH is restored only once the args file exists, so the launch has already used the
        ' changed value.
        Environment.SetEnvironmentVariable("PATH", path0)
        ' Mono drops the backslashes when it splits the arguments for a program on this machine.
        Assert.Equal("/d system32shell32.dll,Control_RunDLL INETCPL.CPL" & vbLf, File.ReadAllText(stub & ".args"))
        frm.Dispose()
    End Sub

End Class
