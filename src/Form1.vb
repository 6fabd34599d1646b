' Runs a five-tab web browser window. Each tab page holds one WebBrowser control, wb1 to wb5, with
' a matching set of shared fields for its URL, title, fresh-start flag and loading state.
' intSelectTab is updated when a tab is selected and routes the toolbar and most menu actions to
' one of the five controls. The per-control event handlers keep the address bar, window title,
' status labels and progress bars in step. Resetting a tab, exiting and the pop-up notice each run
' in two steps through Timer1 and strTimMode: the first step starts a 3000 ms timer and
' Timer1_Tick runs the second. Settings and bookmarks live in objSetting, read at load and written
' on exit or on demand.
Imports System.Text.RegularExpressions

Public Class Form1

#Region "Variables"
    ''' <summary>
    ''' Placeholder shown in the address bar for a tab with no page, and the starting value of
    ''' wb1url to wb5url; several checks treat it as meaning no page.
    ''' </summary>
    Private Const strHTTP As String = "http://"
    Friend Const strName As String = "SimpleWebBrowser"
    Private Const strWU As String = "http://update.microsoft.com"
    ''' <summary>
    ''' Blank page loaded to empty a tab before a reset or exit, and by the blank button; a tab
    ''' showing it keeps the window title at strName.
    ''' </summary>
    Private Const ab As String = "about:blank"
    ''' <summary>
    ''' Shown by wbABlank when the selected tab is already fresh and a reset would change nothing.
    ''' </summary>
    Private Const strAlready As String = "既に初期化されています"
    Private Const strRegNico As String = "^http://www.nicovideo.jp"
    ''' <summary>
    ''' Written to a tab's status label by wbRebuild after it swaps in a new control.
    ''' </summary>
    Private Const strInstInit As String = "タブを初期化しました"
    ''' <summary>
    ''' Shown in the version dialog as the settings location when GetSettingFile finds no folder for
    ''' the running version.
    ''' </summary>
    Private Const strSetFileNotFound = "設定ファイルは作成されていません。" & vbCrLf & _
                                        "SimpleWebBrowserを終了するか、「設定ファイルを今すぐ保存する」を選択すると、作成されます。"
    Private adre As String
    Private strTabName As String
    ''' <summary>
    ''' Page titles per tab, set by DocumentTitleChanged or by opening a bookmark, and cleared to
    ''' Nothing by wbRebuild. Friend Shared, so other classes in the program can read them.
    ''' </summary>
    Friend Shared wb1title As String
    Friend Shared wb2title As String
    Friend Shared wb3title As String
    Friend Shared wb4title As String
    Friend Shared wb5title As String
    ''' <summary>
    ''' Tab 1 starts False, unlike tabs 2 to 5. Form1_Load rebuilds tab 1 through wbRebuild, which
    ''' sets it to True.
    ''' </summary>
    Friend Shared bolInstInit1 As Boolean
    ''' <summary>
    ''' Number, 1 to 5, of the tab last selected; the toolbar, menus, timer and progress handlers
    ''' all use it to choose among wb1 to wb5, the shared address bar and the cursor.
    ''' </summary>
    Private intSelectTab As Integer = 1
    Private strTest As String
    ''' <summary>
    ''' Last known address per tab. Navi and bookmarks store the requested URL at once,
    ''' DocumentTitleChanged later replaces it with the control's actual Url, and wbRebuild sets it
    ''' to Nothing.
    ''' </summary>
    Friend Shared wb1url As String = strHTTP
    Friend Shared wb2url As String = strHTTP
    Friend Shared wb3url As String = strHTTP
    Friend Shared wb4url As String = strHTTP
    Friend Shared wb5url As String = strHTTP
    ''' <summary>
    ''' Fresh-start flags: True after wbRebuild and until the control starts navigating. A fresh tab
    ''' shows strHTTP in the address bar, cannot be bookmarked and is skipped when exiting.
    ''' </summary>
    Friend Shared bolInstInit2 As Boolean = True
    Friend Shared bolInstInit3 As Boolean = True
    Friend Shared bolInstInit4 As Boolean = True
    Friend Shared bolInstInit5 As Boolean = True
    ''' <summary>
    ''' Read once when the form is created, for the version dialog.
    ''' </summary>
    Private ReadOnly strWinver As String = My.Computer.Info.OSFullName & "  " & My.Computer.Info.OSVersion
    Private ReadOnly strVer As String = My.Application.Info.Version.ToString
    Private ReadOnly strLoc As String = My.Application.Info.DirectoryPath
    ''' <summary>
    ''' Bytes divided by 1024 * 1024 and floored to whole megabytes; for example 8,589,934,592 bytes
    ''' gives 8192.
    ''' </summary>
    Private ReadOnly intPMem As Integer = Int(My.Computer.Info.TotalPhysicalMemory / (1024 * 1024))
    Private ReadOnly intVMem As Integer = Int(My.Computer.Info.TotalVirtualMemory / (1024 * 1024))
    ''' <summary>
    ''' Folder under the user profile whose subfolders GetSettingFile searches for one named after
    ''' the running version.
    ''' </summary>
    Private ReadOnly setloc = Environment.GetEnvironmentVariable("USERPROFILE") & "\Local Settings\Application Data\SWB\"
    ''' <summary>
    ''' Holds either the full path of the found user.config or the strSetFileNotFound text; it is
    ''' only displayed, never opened here.
    ''' </summary>
    Private strSetLoc
    ''' <summary>
    ''' Per-tab loading state, set by ProgressChanged, so that switching tabs can restore the busy
    ''' or normal cursor of the tab being shown.
    ''' </summary>
    Private cu1 As Boolean
    Private cu2 As Boolean
    Private cu3 As Boolean
    Private cu4 As Boolean
    Private cu5 As Boolean
    ''' <summary>
    ''' Search address; GSearch appends the escaped query text to it.
    ''' </summary>
    Private Const query As String = "http://www.google.co.jp/search?hl=ja&q="
    ''' <summary>
    ''' Arguments handed to rundll32.exe by the Internet Options menu, built from the Windows folder
    ''' when the form is created.
    ''' </summary>
    Private ReadOnly strInetCpl As String = "/d " & Environment.GetEnvironmentVariable("windir") & "\system32\shell32.dll,Control_RunDLL INETCPL.CPL"
    Private strBMAddUrl As String
    Private bolItem As Boolean
    ''' <summary>
    ''' Number of bookmarks the form knows of. It is set from the saved names at load, and it is the
    ''' value appended to setBMCount when a bookmark is added.
    ''' </summary>
    Private intBMCnt As Integer
    ''' <summary>
    ''' Name used for a new bookmark. The add handler reads it after the dialog closes, and nothing
    ''' in this class assigns it.
    ''' </summary>
    Friend Shared strBMAddName As String
    ''' <summary>
    ''' Settings object holding the window bounds, the menu choices and the three bookmark lists
    ''' (names, URLs, setBMCount). It is declared without a type, so its members are bound late.
    ''' </summary>
    Private objSetting = New My.MySettings
    Private bolTim As Boolean
    Private bolCnt As Boolean
    ''' <summary>
    ''' Address bar colours as loaded, kept so that the pop-up notice's cyan and dark red can be
    ''' undone.
    ''' </summary>
    Private colBack As System.Drawing.Color
    Private colFore As System.Drawing.Color
    ''' <summary>
    ''' Wait screen shown during a reset or exit; each wait replaces it with a new instance, and the
    ''' second step disposes it.
    ''' </summary>
    Private frmWait As New SplashScreen2
    Private frmVer As New Dialog1
    ''' <summary>
    ''' A single event-args object that the menus pass to Form1_FormClosing; the handler compares by
    ''' reference to tell a menu call from a close raised by the form.
    ''' </summary>
    Private eMenuExit = New FormClosingEventArgs(CloseReason.UserClosing, False)
    ''' <summary>
    ''' Selects the job Timer1_Tick runs: strTimDis for a reset or exit, strTimPopBlk to restore the
    ''' address bar, strTimNo when nothing is pending.
    ''' </summary>
    Private strTimMode As String
    Private Const strTimNo As String = "no jobs"
    Private Const strTimPopBlk As String = "PB"
    Private Const strTimDis As String = "DIS"
    ''' <summary>
    ''' Bookmark working values: the selected list index, the setBMCount entry mapped from it, and
    ''' that bookmark's URL and name.
    ''' </summary>
    Private intBMSelectIndex As Integer
    Private intBMSetSelect As Integer
    Private strBMNv As String
    Private strBMName As String
    ''' <summary>
    ''' Set once an exit is confirmed. exiting refuses to run without it, and Timer1_Tick uses it to
    ''' choose between finishing the exit and finishing a reset.
    ''' </summary>
    Private bolExit As Boolean
    ''' <summary>
    ''' Notice shown in the address bar while a pop-up is blocked; it is compared against so the
    ''' notice is not stored as a tab's address.
    ''' </summary>
    Private strPopBlkTxt As String = "ポップアップウィンドウはブロックされました"
    Private frmPInfo As Dialog2
    ''' <summary>
    ''' Browser waiting for the second step of a reset; Timer1_Tick passes it back to wbInstInit or
    ''' wbRebuild.
    ''' </summary>
    Private DWB As WebBrowser
#End Region

#Region "Form"
#Region "Form Functions"
    ''' <summary>
    ''' Restores window bounds and state, starts tab 1 fresh, fills the version dialog and the
    ''' bookmark list, and applies the saved menu choices. The form stays hidden until the end so
    ''' the moves and resizes are not seen.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Visible = False
        ' Runs first; it fills the version dialog's settings-location label, which already exists
        ' because frmVer is created with the form.
        GetSettingFile()
        Me.Size = New Size(objSetting.setSizeWidth, objSetting.setSizeHeight)
        ' And binds tighter than Or, so this reads (X = 0 And Y = 0) Or minimized. With no saved
        ' position, or a saved minimized state, Windows picks the spot; otherwise the saved point
        ' is used.
        If (objSetting.setLocX = 0) And (objSetting.setLocY = 0) Or _
            objSetting.setWinState = FormWindowState.Minimized Then
            Me.StartPosition = FormStartPosition.WindowsDefaultLocation
        Else
            Me.DesktopLocation = New Point(objSetting.setLocX, objSetting.setLocY)
        End If
        Me.WindowState = objSetting.setWinState
        ' wbRebuild finds the page through wb1.Parent, so wb1 must still sit in TabPage1 when it
        ' is called.
        wb1.Navigate(ab)
        wbRebuild(wb1)
        Label1.Text = "Application Initialized."
        frmVer.Label1.Text = "Version : " & strVer
        frmVer.Label2.Text = "File Location : " & strLoc
        frmVer.Label4.Text = "Windows Version : " & strWinver
        frmVer.Label7.Text = "Total Physical Memory : " & intPMem.ToString & "MB"
        frmVer.Label8.Text = "Total Virtual Memory : " & intVMem.ToString & "MB"
        ' Names are added in saved order, so combo index i matches setBMName index i; intBMCnt
        ' ends equal to the number of names, e.g. 3 names give 3.
        For item = 1 To objSetting.setBMName.Count
            ToolStripComboBox1.Items.Add(objSetting.setBMName.Item(item - 1))
            intBMCnt = intBMCnt + 1
        Next
        If objSetting.setAbDispose = True Then
            AbDisposeToolStripMenuItem.Checked = True
        End If
        If objSetting.setPrtChk = True Then
            PrtChkToolStripMenuItem.Checked = True
        End If
        If objSetting.setPopBlock = True Then
            ポップアップブロックを利用するToolStripMenuItem.Checked = True
        End If
        If objSetting.setWaitDis = True Then
            WaitDisToolStripMenuItem.Checked = True
        End If
        ' Captured after the settings are applied and before anything recolours the bar.
        colBack = adr.BackColor
        colFore = adr.ForeColor
        Me.Visible = True
    End Sub

    ''' <summary>
    ''' On a Yes answer the close is cancelled here, and shutdown continues through exiting after
    ''' the timer. On No the window's own close is cancelled too; eMenuExit, which the menus pass, is
    ''' left as it is. The sender doubles as a delete flag. The settings-delete menu passes the
    ''' Boolean True, whose text is "True". A close raised by the form passes the form instead.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal IsSettingDeleteMode As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If MsgBox("終了しますか？", MsgBoxStyle.YesNo, strName) = vbYes Then
            If IsSettingDeleteMode.ToString = "True" And e.Cancel = False Then
                Run(strLoc, "Delete", Nothing, Nothing)
            End If
            bolExit = True
            Call exiting()
            e.Cancel = True
        ElseIf e IsNot eMenuExit Then
            e.Cancel = True
        End If
    End Sub

    Private Sub 終了ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 終了ToolStripMenuItem.Click, ToolStripMenuItem1.Click
        ' Two menu items share this handler; both go through the same confirmation as closing the
        ' window.
        Form1_FormClosing(sender, eMenuExit)
    End Sub
#End Region

#Region "Browser Control"

#Region "Form Controls"

    ''' <summary>
    ''' Pressing Enter in the address bar navigates the selected tab through StNavi, the same as the
    ''' Go button.
    ''' </summary>
    Private Sub adr_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles adr.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            StNavi(adr.Text)
        End If
    End Sub

    ''' <summary>
    ''' Makes the shared address bar, window title and cursor reflect the newly selected tab, and
    ''' records it in intSelectTab. The five branches are identical apart from the tab number and
    ''' its fields.
    ''' </summary>
    Private Sub TabControl1_Selected(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles TabControl1.Selected
        strTabName = e.TabPage.Name
        ' Clears any pop-up notice colouring left over from the previous tab.
        adr.BackColor = colBack
        adr.ForeColor = colFore
        If strTabName = "TabPage1" Then
            intSelectTab = 1
            ' Url.ToString throws when Url is Nothing; a tab in that state is rebuilt unless it is
            ' already fresh.
            Try
                strTest = wb1.Url.ToString
            Catch
                If Not bolInstInit1 Then wbRebuild(wb1)
            End Try
            ' The title falls back to strName when the tab holds the placeholder, a blank page, a
            ' fresh control, or no title.
            If (wb1url = strHTTP) Or (wb1url = ab) Or (bolInstInit1) Or (wb1title = Nothing) Then
                Me.Text = strName
            Else
                Me.Text = wb1title & " - SimpleWebBrowser"
            End If
            ' Restores the cursor from the loading state kept by wb1_ProgressChanged.
            If cu1 = True Then
                Me.Cursor = Cursors.AppStarting
            Else
                Me.Cursor = Cursors.Default
            End If
            ' A fresh tab shows the placeholder even if wb1url still holds an earlier value.
            If bolInstInit1 = True Then
                adr.Text = strHTTP
            Else
                adr.Text = wb1url
            End If
            wb1.Select()
        ElseIf strTabName = "TabPage2" Then
            intSelectTab = 2
            Try
                strTest = wb2.Url.ToString
            Catch
                If Not bolInstInit2 Then wbRebuild(wb2)
            End Try
            If (wb2url = strHTTP) Or (wb2url = ab) Or (bolInstInit2) Or (wb2title = Nothing) Then
                Me.Text = strName
            Else
                Me.Text = wb2title & " - SimpleWebBrowser"
            End If
            If cu2 = True Then
                Me.Cursor = Cursors.AppStarting
            Else
                Me.Cursor = Cursors.Default
            End If
            If bolInstInit2 = True Then
                adr.Text = strHTTP
            Else
                adr.Text = wb2url
            End If
            wb2.Select()
        ElseIf strTabName = "TabPage3" Then
            intSelectTab = 3
            Try
                strTest = wb3.Url.ToString
            Catch
                If Not bolInstInit3 Then wbRebuild(wb3)
            End Try
            If (wb3url = strHTTP) Or (wb3url = ab) Or (bolInstInit3) Or (wb3title = Nothing) Then
                Me.Text = strName
            Else
                Me.Text = wb3title & " - SimpleWebBrowser"
            End If
            If cu3 = True Then
                Me.Cursor = Cursors.AppStarting
            Else
                Me.Cursor = Cursors.Default
            End If
            If bolInstInit3 = True Then
                adr.Text = strHTTP
            Else
                adr.Text = wb3url
            End If
            wb3.Select()
        ElseIf strTabName = "TabPage4" Then
            intSelectTab = 4
            Try
                strTest = wb4.Url.ToString
            Catch
                If Not bolInstInit4 Then wbRebuild(wb4)
            End Try
            If (wb4url = strHTTP) Or (wb4url = ab) Or (bolInstInit4) Or (wb4title = Nothing) Then
                Me.Text = strName
            Else
                Me.Text = wb4title & " - SimpleWebBrowser"
            End If
            If cu4 = True Then
                Me.Cursor = Cursors.AppStarting
            Else
                Me.Cursor = Cursors.Default
            End If
            If bolInstInit4 = True Then
                adr.Text = strHTTP
            Else
                adr.Text = wb4url
            End If
            wb4.Select()
        ElseIf strTabName = "TabPage5" Then
            intSelectTab = 5
            Try
                strTest = wb5.Url.ToString
            Catch
                If Not bolInstInit5 Then wbRebuild(wb5)
            End Try
            If (wb5url = strHTTP) Or (wb5url = ab) Or (bolInstInit5) Or (wb5title = Nothing) Then
                Me.Text = strName
            Else
                Me.Text = wb5title & " - SimpleWebBrowser"
            End If
            If cu5 = True Then
                Me.Cursor = Cursors.AppStarting
            Else
                Me.Cursor = Cursors.Default
            End If
            If bolInstInit5 = True Then
                adr.Text = strHTTP
            Else
                adr.Text = wb5url
            End If
            wb5.Select()
        End If
    End Sub
#End Region

#Region "Buttons"
    Private Sub butNavigate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butNavigate.Click

        StNavi(adr.Text)
    End Sub

    Private Sub butGoBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butGoBack.Click
        Call wbGoBack()
    End Sub

    Private Sub butRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butRefresh.Click
        Call wbRefresh()
    End Sub

    ''' <summary>
    ''' Any tab number outside 1 to 4 falls through to wb5.
    ''' </summary>
    Private Sub butAb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAb.Click
        If intSelectTab = 1 Then
            wbABlank(wb1)
        ElseIf intSelectTab = 2 Then
            wbABlank(wb2)
        ElseIf intSelectTab = 3 Then
            wbABlank(wb3)
        ElseIf intSelectTab = 4 Then
            wbABlank(wb4)
        Else
            wbABlank(wb5)
        End If
    End Sub

    Private Sub butGSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butGSearch.Click
        Call GSearch(adr.Text)
    End Sub

#End Region

#Region "WebBrowser Functions"
    ''' <summary>
    ''' Records tab 1's title and actual URL and shortens the tab caption. When tab 1 is selected,
    ''' it also updates the window title and the address bar.
    ''' </summary>
    Private Sub wb1_DocumentTitleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles wb1.DocumentTitleChanged
        wb1title = wb1.DocumentTitle
        wb1url = wb1.Url.ToString
        ' Captions keep the first 11 characters plus "...": "Example Domain Page" becomes "Example
        ' Dom...".
        If wb1title.Length > 11 Then
            TabPage1.Text = Mid(wb1title, 1, 11) & "..."
        Else
            TabPage1.Text = wb1title
        End If
        If intSelectTab = 1 Then
            ' Unlike tabs 2 to 5, an about:blank URL with a title still shows that title in the
            ' window caption here.
            If wb1title = Nothing Then
                Me.Text = strName
            Else
                Me.Text = wb1title & " - SimpleWebBrowser"
            End If
            adr.Text = wb1url
        End If
    End Sub
    ''' <summary>
    ''' Same as wb1_DocumentTitleChanged, except that an about:blank URL also sets the window title
    ''' to strName.
    ''' </summary>
    Private Sub wb2_DocumentTitleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles wb2.DocumentTitleChanged
        wb2title = wb2.DocumentTitle
        wb2url = wb2.Url.ToString
        If wb2title.Length > 11 Then
            TabPage2.Text = Mid(wb2title, 1, 11) & "..."
        Else
            TabPage2.Text = wb2title
        End If
        If intSelectTab = 2 Then
            If (wb2url = ab) Or (wb2title = Nothing) Then
                Me.Text = strName
            Else
                Me.Text = wb2title & " - SimpleWebBrowser"
            End If
            adr.Text = wb2url
        End If
    End Sub
    Private Sub wb3_DocumentTitleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles wb3.DocumentTitleChanged
        wb3title = wb3.DocumentTitle
        wb3url = wb3.Url.ToString
        If wb3title.Length > 11 Then
            TabPage3.Text = Mid(wb3title, 1, 11) & "..."
        Else
            TabPage3.Text = wb3title
        End If
        If intSelectTab = 3 Then
            If (wb3url = ab) Or (wb3title = Nothing) Then
                Me.Text = strName
            Else
                Me.Text = wb3title & " - SimpleWebBrowser"
            End If
            adr.Text = wb3url
        End If
    End Sub
    Private Sub wb4_DocumentTitleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles wb4.DocumentTitleChanged
        wb4title = wb4.DocumentTitle
        wb4url = wb4.Url.ToString
        If wb4title.Length > 11 Then
            TabPage4.Text = Mid(wb4title, 1, 11) & "..."
        Else
            TabPage4.Text = wb4title
        End If
        If intSelectTab = 4 Then
            If (wb4url = ab) Or (wb4title = Nothing) Then
                Me.Text = strName
            Else
                Me.Text = wb4title & " - SimpleWebBrowser"
            End If
            adr.Text = wb4url
        End If
    End Sub
    Private Sub wb5_DocumentTitleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles wb5.DocumentTitleChanged
        wb5title = wb5.DocumentTitle
        wb5url = wb5.Url.ToString
        If wb5title.Length > 11 Then
            TabPage5.Text = Mid(wb5title, 1, 11) & "..."
        Else
            TabPage5.Text = wb5title
        End If
        If intSelectTab = 5 Then
            If (wb5url = ab) Or (wb5title = Nothing) Then
                Me.Text = strName
            Else
                Me.Text = wb5title & " - SimpleWebBrowser"
            End If
            adr.Text = wb5url
        End If
    End Sub

    ''' <summary>
    ''' Each browser writes to its own status label, whether or not its tab is selected.
    ''' </summary>
    Private Sub wb1_StatusTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles wb1.StatusTextChanged
        Label1.Text = wb1.StatusText
    End Sub
    Private Sub wb2_StatusTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles wb2.StatusTextChanged
        Label2.Text = wb2.StatusText
    End Sub
    Private Sub wb3_StatusTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles wb3.StatusTextChanged
        Label3.Text = wb3.StatusText
    End Sub
    Private Sub wb4_StatusTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles wb4.StatusTextChanged
        Label4.Text = wb4.StatusText
    End Sub
    Private Sub wb5_StatusTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles wb5.StatusTextChanged
        Label5.Text = wb5.StatusText
    End Sub

    ''' <summary>
    ''' Maximum is set before Value, and Value is held to it, since the current progress can be
    ''' reported above the maximum. A progress of -1, 0 or the maximum counts as finished. The
    ''' cursor changes only when this tab is selected; cu1 keeps the state for later.
    ''' </summary>
    Private Sub wb1_ProgressChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserProgressChangedEventArgs) Handles wb1.ProgressChanged
        ProgressBar1.Maximum = e.MaximumProgress
        If (e.CurrentProgress = -1) Or (e.CurrentProgress = 0) Or (e.CurrentProgress = e.MaximumProgress) Then
            ProgressBar1.Value = ProgressBar1.Maximum
            ProgressBar1.Visible = False
            If intSelectTab = 1 Then
                Me.Cursor = Cursors.Default
            End If
            cu1 = False
        Else
            ProgressBar1.Value = Math.Min(e.CurrentProgress, e.MaximumProgress)
            ProgressBar1.Visible = True
            If intSelectTab = 1 Then
                Me.Cursor = Cursors.AppStarting
            End If
            cu1 = True
        End If
    End Sub
    ''' <summary>
    ''' Same as wb1_ProgressChanged for tab 2, using ProgressBar2 and cu2.
    ''' </summary>
    Private Sub wb2_ProgressChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserProgressChangedEventArgs) Handles wb2.ProgressChanged
        ProgressBar2.Maximum = e.MaximumProgress
        If (e.CurrentProgress = -1) Or (e.CurrentProgress = 0) Or (e.CurrentProgress = e.MaximumProgress) Then
            ProgressBar2.Value = ProgressBar2.Maximum
            ProgressBar2.Visible = False
            If intSelectTab = 2 Then
                Me.Cursor = Cursors.Default
            End If
            cu2 = False
        Else
            ProgressBar2.Value = Math.Min(e.CurrentProgress, e.MaximumProgress)
            ProgressBar2.Visible = True
            If intSelectTab = 2 Then
                Me.Cursor = Cursors.AppStarting
            End If
            cu2 = True
        End If
    End Sub
    Private Sub wb3_ProgressChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserProgressChangedEventArgs) Handles wb3.ProgressChanged
        ProgressBar3.Maximum = e.MaximumProgress
        If (e.CurrentProgress = -1) Or (e.CurrentProgress = 0) Or (e.CurrentProgress = e.MaximumProgress) Then
            ProgressBar3.Value = ProgressBar3.Maximum
            ProgressBar3.Visible = False
            If intSelectTab = 3 Then
                Me.Cursor = Cursors.Default
            End If
            cu3 = False
        Else
            ProgressBar3.Value = Math.Min(e.CurrentProgress, e.MaximumProgress)
            ProgressBar3.Visible = True
            If intSelectTab = 3 Then
                Me.Cursor = Cursors.AppStarting
            End If
            cu3 = True
        End If
    End Sub
    Private Sub wb4_ProgressChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserProgressChangedEventArgs) Handles wb4.ProgressChanged
        ProgressBar4.Maximum = e.MaximumProgress
        If (e.CurrentProgress = -1) Or (e.CurrentProgress = 0) Or (e.CurrentProgress = e.MaximumProgress) Then
            ProgressBar4.Value = ProgressBar4.Maximum
            ProgressBar4.Visible = False
            If intSelectTab = 4 Then
                Me.Cursor = Cursors.Default
            End If
            cu4 = False
        Else
            ProgressBar4.Value = Math.Min(e.CurrentProgress, e.MaximumProgress)
            ProgressBar4.Visible = True
            If intSelectTab = 4 Then
                Me.Cursor = Cursors.AppStarting
            End If
            cu4 = True
        End If
    End Sub
    Private Sub wb5_ProgressChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserProgressChangedEventArgs) Handles wb5.ProgressChanged
        ProgressBar5.Maximum = e.MaximumProgress
        If (e.CurrentProgress = -1) Or (e.CurrentProgress = 0) Or (e.CurrentProgress = e.MaximumProgress) Then
            ProgressBar5.Value = ProgressBar5.Maximum
            ProgressBar5.Visible = False
            If intSelectTab = 5 Then
                Me.Cursor = Cursors.Default
            End If
            cu5 = False
        Else
            ProgressBar5.Value = Math.Min(e.CurrentProgress, e.MaximumProgress)
            ProgressBar5.Visible = True
            If intSelectTab = 5 Then
                Me.Cursor = Cursors.AppStarting
            End If
            cu5 = True
        End If
    End Sub

    Private Sub wb1_NewWindow(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles wb1.NewWindow
        If ポップアップブロックを利用するToolStripMenuItem.Checked Then
            ' Saves the address of the selected tab before PopBlk overwrites the bar, so
            ' Timer1_Tick can put it back. A bar that shows the notice has none to save.
            If intSelectTab = 1 And adr.Text <> strPopBlkTxt Then wb1url = adr.Text
            PopBlk(e)
        End If
    End Sub
    ''' <summary>
    ''' Same as wb1_NewWindow for tab 2.
    ''' </summary>
    Private Sub wb2_NewWindow(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles wb2.NewWindow
        If ポップアップブロックを利用するToolStripMenuItem.Checked Then
            If intSelectTab = 2 And adr.Text <> strPopBlkTxt Then wb2url = adr.Text
            PopBlk(e)
        End If
    End Sub
    Private Sub wb3_NewWindow(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles wb3.NewWindow
        If ポップアップブロックを利用するToolStripMenuItem.Checked Then
            If intSelectTab = 3 And adr.Text <> strPopBlkTxt Then wb3url = adr.Text
            PopBlk(e)
        End If
    End Sub
    Private Sub wb4_NewWindow(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles wb4.NewWindow
        If ポップアップブロックを利用するToolStripMenuItem.Checked Then
            If intSelectTab = 4 And adr.Text <> strPopBlkTxt Then wb4url = adr.Text
            PopBlk(e)
        End If
    End Sub
    Private Sub wb5_NewWindow(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles wb5.NewWindow
        If ポップアップブロックを利用するToolStripMenuItem.Checked Then
            If intSelectTab = 5 And adr.Text <> strPopBlkTxt Then wb5url = adr.Text
            PopBlk(e)
        End If
    End Sub
    ''' <summary>
    ''' Shows a notice in the address bar for 3000 ms and cancels the new window. Timer1 is declared
    ''' WithEvents, so assigning a new Timer moves the Tick handler onto it. strTimMode must be "PB"
    ''' before the first tick. Callers store the current address first so the tick can restore it.
    ''' A reset, exit or notice still waiting on Timer1 is finished first, so it is not lost.
    ''' </summary>
    Private Sub PopBlk(e As System.ComponentModel.CancelEventArgs)
        If Timer1.Enabled Then Timer1_Tick(Timer1, EventArgs.Empty)
        adr.Text = strPopBlkTxt
        adr.BackColor = Color.Cyan
        adr.ForeColor = Color.DarkRed
        adr.ReadOnly = True
        Timer1 = New System.Windows.Forms.Timer()
        Timer1.Interval = 3000
        Timer1.Enabled = True
        strTimMode = strTimPopBlk
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' Any navigation ends the fresh state, including the about:blank load sent before a reset or
    ''' exit.
    ''' </summary>
    Private Sub wb1_Navigating(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs) Handles wb1.Navigating
        bolInstInit1 = False
    End Sub
    Private Sub wb2_Navigating(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs) Handles wb2.Navigating
        bolInstInit2 = False
    End Sub
    Private Sub wb3_Navigating(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs) Handles wb3.Navigating
        bolInstInit3 = False
    End Sub
    Private Sub wb4_Navigating(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs) Handles wb4.Navigating
        bolInstInit4 = False
    End Sub
    Private Sub wb5_Navigating(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs) Handles wb5.Navigating
        bolInstInit5 = False
    End Sub
#End Region

#End Region

#Region "Toplevel Menu"
    ''' <summary>
    ''' Print and print preview act on the selected tab; an intSelectTab outside 1 to 5 does
    ''' nothing.
    ''' </summary>
    Private Sub 印刷ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 印刷ToolStripMenuItem.Click
        If intSelectTab = 1 Then
            wb1.ShowPrintDialog()
        ElseIf intSelectTab = 2 Then
            wb2.ShowPrintDialog()
        ElseIf intSelectTab = 3 Then
            wb3.ShowPrintDialog()
        ElseIf intSelectTab = 4 Then
            wb4.ShowPrintDialog()
        ElseIf intSelectTab = 5 Then
            wb5.ShowPrintDialog()
        End If
    End Sub

    Private Sub 印刷プレビューToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 印刷プレビューToolStripMenuItem.Click
        If intSelectTab = 1 Then
            wb1.ShowPrintPreviewDialog()
        ElseIf intSelectTab = 2 Then
            wb2.ShowPrintPreviewDialog()
        ElseIf intSelectTab = 3 Then
            wb3.ShowPrintPreviewDialog()
        ElseIf intSelectTab = 4 Then
            wb4.ShowPrintPreviewDialog()
        ElseIf intSelectTab = 5 Then
            wb5.ShowPrintPreviewDialog()
        End If
    End Sub

    ''' <summary>
    ''' Opens the selected bookmark in the selected tab. The list index is first mapped through
    ''' setBMCount: entry i, minus 1, is the index into the name and URL lists. For example,
    ''' setBMCount {1, 2, 3} with index 1 gives 2 - 1 = 1. No selection (-1) does nothing.
    ''' </summary>
    Private Sub を開くToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles を開くToolStripMenuItem.Click
        intBMSelectIndex = ToolStripComboBox1.SelectedIndex
        If intBMSelectIndex <> -1 Then
            intBMSetSelect = objSetting.setBMCount.Item(intBMSelectIndex) - 1
            strBMName = objSetting.setBMName.Item(intBMSetSelect)
            strBMNv = objSetting.setBMUrl.Item(intBMSetSelect)
            If intSelectTab = 1 Then
                wb1.Navigate(strBMNv)
                ' Title and URL are stored before the page loads, so bookmarking or switching tabs
                ' in the meantime shows the bookmark's values; DocumentTitleChanged later replaces
                ' them.
                wb1title = strBMName
                wb1url = strBMNv
            ElseIf intSelectTab = 2 Then
                wb2.Navigate(strBMNv)
                wb2title = strBMName
                wb2url = strBMNv
            ElseIf intSelectTab = 3 Then
                wb3.Navigate(strBMNv)
                wb3title = strBMName
                wb3url = strBMNv
            ElseIf intSelectTab = 4 Then
                wb4.Navigate(strBMNv)
                wb4title = strBMName
                wb4url = strBMNv
            ElseIf intSelectTab = 5 Then
                wb5.Navigate(strBMNv)
                wb5title = strBMName
                wb5url = strBMNv
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes the selected bookmark after confirmation. Names, URLs and combo items are removed at
    ''' the selected index, but setBMCount loses its last entry, at the new intBMCnt. If it held
    ''' 1..n it then holds 1..n-1. For example, {1, 2, 3} with index 0 deleted: intBMCnt becomes 2,
    ''' and RemoveAt(2) leaves {1, 2}, which still maps each index i to i.
    ''' </summary>
    Private Sub を削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles を削除ToolStripMenuItem.Click
        intBMSelectIndex = ToolStripComboBox1.SelectedIndex
        If intBMSelectIndex <> -1 Then
            strBMName = objSetting.setBMName.Item(intBMSelectIndex)
            If MsgBox("ブックマークから" & strBMName & "を削除してもよろしいですか?", MsgBoxStyle.YesNo, strName) = vbYes Then
                strBMName = objSetting.setBMName.Item(intBMSelectIndex)
                objSetting.setBMName.RemoveAt(intBMSelectIndex)
                objSetting.setBMUrl.RemoveAt(intBMSelectIndex)
                ToolStripComboBox1.Items.RemoveAt(intBMSelectIndex)
                intBMCnt = intBMCnt - 1
                objSetting.setBMCount.RemoveAt(intBMCnt)
                ' Saved at once, so the deletion is on disk before any later exit save.
                objSetting.save()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds the selected tab's page as a bookmark. A fresh tab returns before any dialog is shown.
    ''' The dialog is prefilled with the title (or the URL when there is no title) and with the URL
    ''' in a read-only box; Cancel aborts.
    ''' </summary>
    Private Sub ブックマークに追加ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ブックマークに追加ToolStripMenuItem.Click
        Dim frmBM As New Dialog3
        frmBM.Text = strName
        If intSelectTab = 1 Then
            If bolInstInit1 Then Exit Sub
            If wb1title = Nothing Then
                frmBM.TextBox1.Text = wb1url
            Else
                frmBM.TextBox1.Text = wb1title
            End If
            frmBM.TextBox2.Text = wb1url
            frmBM.TextBox2.ReadOnly = True
            frmBM.ShowDialog()
            If frmBM.DialogResult = Windows.Forms.DialogResult.Cancel Then Exit Sub
            strBMAddUrl = frmBM.TextBox2.Text
        ElseIf intSelectTab = 2 Then
            If bolInstInit2 Then Exit Sub
            If wb2title = Nothing Then
                frmBM.TextBox1.Text = wb2url
            Else
                frmBM.TextBox1.Text = wb2title
            End If
            frmBM.TextBox2.Text = wb2url
            frmBM.TextBox2.ReadOnly = True
            frmBM.ShowDialog()
            If frmBM.DialogResult = Windows.Forms.DialogResult.Cancel Then Exit Sub
            strBMAddUrl = frmBM.TextBox2.Text
        ElseIf intSelectTab = 3 Then
            If bolInstInit3 Then Exit Sub
            If wb3title = Nothing Then
                frmBM.TextBox1.Text = wb3url
            Else
                frmBM.TextBox1.Text = wb3title
            End If
            frmBM.TextBox2.Text = wb3url
            frmBM.TextBox2.ReadOnly = True
            frmBM.ShowDialog()
            If frmBM.DialogResult = Windows.Forms.DialogResult.Cancel Then Exit Sub
            strBMAddUrl = frmBM.TextBox2.Text
        ElseIf intSelectTab = 4 Then
            If bolInstInit4 Then Exit Sub
            If wb4title = Nothing Then
                frmBM.TextBox1.Text = wb4url
            Else
                frmBM.TextBox1.Text = wb4title
            End If
            frmBM.TextBox2.Text = wb4url
            frmBM.TextBox2.ReadOnly = True
            frmBM.ShowDialog()
            If frmBM.DialogResult = Windows.Forms.DialogResult.Cancel Then Exit Sub
            strBMAddUrl = frmBM.TextBox2.Text
        Else
            If bolInstInit5 Then Exit Sub
            If wb5title = Nothing Then
                frmBM.TextBox1.Text = wb5url
            Else
                frmBM.TextBox1.Text = wb5title
            End If
            frmBM.TextBox2.Text = wb5url
            frmBM.TextBox2.ReadOnly = True
            frmBM.ShowDialog()
            If frmBM.DialogResult = Windows.Forms.DialogResult.Cancel Then Exit Sub
            strBMAddUrl = frmBM.TextBox2.Text
        End If
        ' All three lists grow together, and setBMCount gets the new count, so after n additions
        ' from an empty list it holds 1..n.
        objSetting.setBMName.Add(strBMAddName)
        objSetting.setBMUrl.Add(strBMAddUrl)
        ToolStripComboBox1.Items.Add(strBMAddName)
        intBMCnt = intBMCnt + 1
        objSetting.setBMCount.Add(intBMCnt)
        objSetting.Save()
    End Sub

    ''' <summary>
    ''' An empty list gets a placeholder entry while open; bolItem records this so DropDownClosed
    ''' removes the entry again.
    ''' </summary>
    Private Sub ToolStripComboBox1_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripComboBox1.DropDown
        If ToolStripComboBox1.Items.Count = 0 Then
            ToolStripComboBox1.Items.Add("項目がありません")
            bolItem = False
        Else
            bolItem = True
        End If
    End Sub
    Private Sub ToolStripComboBox1_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripComboBox1.DropDownClosed
        If bolItem = False Then
            ToolStripComboBox1.Items.Remove("項目がありません")
        End If
    End Sub

    ''' <summary>
    ''' Opens the Internet Options control panel through rundll32, using the arguments in
    ''' strInetCpl.
    ''' </summary>
    Private Sub インターネットオプションToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles インターネットオプションToolStripMenuItem1.Click
        Process.Start("rundll32.exe", strInetCpl)
    End Sub

    ''' <summary>
    ''' After confirmation, resets the selected tab through wbABlank. That call rebuilds the control
    ''' only when AbDispose is checked and otherwise just loads about:blank. Any exception is shown
    ''' with its message.
    ''' </summary>
    Private Sub インスタンス初期化ToolStripMenuItem_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles インスタンス初期化ToolStripMenuItem.Click
        Try
            If MsgBox("この操作により、このタブのWebBrowserコントロールは初期化され、起動直後の状態になります。操作を続行しますか?", MsgBoxStyle.YesNo, "警告") = vbYes Then
                If intSelectTab = 1 Then wbABlank(wb1)
                If intSelectTab = 2 Then wbABlank(wb2)
                If intSelectTab = 3 Then wbABlank(wb3)
                If intSelectTab = 4 Then wbABlank(wb4)
                If intSelectTab = 5 Then wbABlank(wb5)
            End If
        Catch ex As Exception
            MsgBox("実行時エラー" & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Loads strWU in the selected tab through Navi, so StNavi's protocol check and its search
    ''' fallback do not apply.
    ''' </summary>
    Private Sub WindowsUpdateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WindowsUpdateToolStripMenuItem.Click
        Navi(strWU)
    End Sub

    ''' <summary>
    ''' Only turning the option off is confirmed, and answering No puts the check back. The
    ''' NewWindow handlers read the checked state at each event, and SaveSettings stores it.
    ''' </summary>
    Private Sub ポップアップブロックを利用するToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ポップアップブロックを利用するToolStripMenuItem.Click
        If Not ポップアップブロックを利用するToolStripMenuItem.Checked Then
            If MsgBox("ポップアップブロックを無効化すると、新しいウィンドウで開くリンクをクリックした際にInternet Explorerが起動します。ポップアップブロックを無効化しますか？", MsgBoxStyle.YesNo, strName) = vbNo Then
                ポップアップブロックを利用するToolStripMenuItem.Checked = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Passes the Boolean True as the sender, so Form1_FormClosing runs its delete step if the exit
    ''' is confirmed.
    ''' </summary>
    Private Sub 設定ファイルを削除するToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 設定ファイルを削除するToolStripMenuItem.Click
        MsgBox("設定ファイルの削除をする前にSimpleWebBrowserを終了してください")
        Form1_FormClosing(True, eMenuExit)
    End Sub

    ''' <summary>
    ''' Outside closing, SaveSettings lets a failed save through, so the user sees the error message
    ''' instead of the success message.
    ''' </summary>
    Private Sub 設定を今すぐ保存するToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 設定を今すぐ保存するToolStripMenuItem.Click
        Try
            SaveSettings()
            MsgBox("設定を保存しました")
        Catch ex As Exception
            MsgBox("エラーが発生しました。" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Errors from going back are swallowed here; the toolbar button calls wbGoBack without this
    ''' guard.
    ''' </summary>
    Private Sub 前に戻るToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 前に戻るToolStripMenuItem.Click
        Try
            wbGoBack()
        Catch
        End Try
    End Sub

    Private Sub 次に進むToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 次に進むToolStripMenuItem.Click
        Try
            wbGoForward()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Available memory is read each time the dialog opens, unlike the totals fixed at form
    ''' creation; e.g. 3,221,225,472 bytes floors to 3072 MB.
    ''' </summary>
    Private Sub バージョン情報ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles バージョン情報ToolStripMenuItem.Click
        frmVer.Label5.Text = "Available Physical Memory : " & (Int(My.Computer.Info.AvailablePhysicalMemory / (1024 * 1024))).ToString & "MB"
        frmVer.Label6.Text = "Available Virtual Memory : " & (Int(My.Computer.Info.AvailableVirtualMemory / (1024 * 1024))).ToString & "MB"
        frmVer.ShowDialog()
    End Sub

    ''' <summary>
    ''' A new dialog is made each time and disposed after it closes.
    ''' </summary>
    Private Sub ページ情報ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ページ情報ToolStripMenuItem.Click
        frmPInfo = New Dialog2
        frmPInfo.ShowDialog()
        frmPInfo.Dispose()
    End Sub

#End Region

#Region "Subs"
    ''' <summary>
    ''' Builds a search address. The placeholder, about:blank or empty text gives the bare query
    ''' URL; anything else is escaped into it, so "vb net" ends the URL with q=vb%20net.
    ''' </summary>
    Private Sub GSearch(ByVal text As String)
        If text = strHTTP Or text = ab Or text = Nothing Then
            Navi(query)
        Else
            Navi(query & Uri.EscapeDataString(text))
        End If
    End Sub

    ''' <summary>
    ''' Starts loading url in the selected tab and records it at once as that tab's address.
    ''' Exceptions from Navigate reach the caller. For tabs 4 and 5 the address is stored before
    ''' Navigate, so it has already been replaced if Navigate throws.
    ''' </summary>
    Private Sub Navi(ByVal url As String)
        If intSelectTab = 1 Then
            wb1.Navigate(url)
            wb1url = url
        ElseIf intSelectTab = 2 Then
            wb2.Navigate(url)
            wb2url = url
        ElseIf intSelectTab = 3 Then
            wb3.Navigate(url)
            wb3url = url
        ElseIf intSelectTab = 4 Then
            wb4url = url
            wb4.Navigate(url)
        ElseIf intSelectTab = 5 Then
            wb5url = url
            wb5.Navigate(url)
        End If
    End Sub
    Private Sub StNavi(ByVal url As String)
        If PrtChkToolStripMenuItem.Checked Then
            If Regex.IsMatch(url, "^(http://|https://|ftp://)") Or Not Regex.IsMatch(url, "^\w*(://){1}") Then
            Else
                MsgBox("This Program Cannot Use any Protocols but Except HTTP,HTTPS,and FTP!")
                Exit Sub
            End If
        End If
        ' Any exception while navigating makes GSearch search for the text instead.
        Try
            Navi(url)
        Catch
            GSearch(url)
        End Try
    End Sub

    ''' <summary>
    ''' Resets a tab. With the wait option on, it runs in two steps: first it loads about:blank,
    ''' shows the wait screen and starts Timer1 in strTimDis mode with the control held in DWB.
    ''' After 3000 ms Timer1_Tick calls back with bolWaited True, which rebuilds the control and
    ''' closes the wait screen. With the option off, it rebuilds at once.
    ''' </summary>
    Public Sub wbInstInit(ByVal WB As WebBrowser, Optional ByVal bolWaited As Boolean = False)
        ' Clears any pop-up notice colouring before the reset.
        adr.ForeColor = colFore
        adr.BackColor = colBack
        If WaitDisToolStripMenuItem.Checked Then
            If bolWaited = False Then
                ' A reset, exit or notice still waiting on Timer1 is finished first. When that was
                ' this tab's own reset, or the exit, WB is gone and there is nothing left to do.
                If Timer1.Enabled Then Timer1_Tick(Timer1, EventArgs.Empty)
                If WB.IsDisposed Then Exit Sub
                strTimMode = strTimDis
                ' Timer1 is declared WithEvents, so the new timer keeps the Tick handler.
                Timer1.Dispose()
                Timer1 = New System.Windows.Forms.Timer()
                Timer1.Interval = 3000
                WB.Navigate(ab)
                frmWait = New SplashScreen2
                frmWait.TopMost = True
                ' DWB must be set before the timer starts, because the tick reads it.
                DWB = WB
                frmWait.Show()
                Timer1.Enabled = True
            Else
                wbRebuild(WB)
                frmWait.Dispose()
            End If
        Else
            wbRebuild(WB)
        End If
    End Sub

    ''' <summary>
    ''' Disposes the given browser and puts a new one in its place, in the tab page that holds WB,
    ''' which after the reset wait need not be the selected one. Assigning the new control to
    ''' wb1..wb5 moves the WithEvents handlers onto it. The tab is then marked fresh, with no URL or
    ''' title.
    ''' </summary>
    Public Sub wbRebuild(ByVal WB As WebBrowser)
        ' IndexOf gives -1 when WB.Parent is not one of the pages; intTab is then 0, so no branch
        ' below places the new control.
        Dim intTab As Integer = TabControl1.TabPages.IndexOf(WB.Parent) + 1
        If intTab = 1 Then
            TabPage1.Controls.Remove(WB)
        End If
        If intTab = 2 Then
            TabPage2.Controls.Remove(WB)
        End If
        If intTab = 3 Then
            TabPage3.Controls.Remove(WB)
        End If
        If intTab = 4 Then
            TabPage4.Controls.Remove(WB)
        End If
        If intTab = 5 Then
            TabPage5.Controls.Remove(WB)
        End If
        WB.Dispose()	'WBコントロールを開放
        WB = New WebBrowser	'新しいWBコントロールを再定義

        If intTab = 1 Then
            wb1 = WB
            TabPage1.Controls.Add(wb1)
            bolInstInit1 = True
            Label1.Text = strInstInit
            wb1url = Nothing
            wb1title = Nothing
            TabPage1.Text = TabPage1.Name
            ProgressBar1.Visible = False
            cu1 = False
        ElseIf intTab = 2 Then
            wb2 = WB
            TabPage2.Controls.Add(wb2)
            bolInstInit2 = True
            Label2.Text = strInstInit
            wb2url = Nothing
            wb2title = Nothing
            TabPage2.Text = TabPage2.Name
            ProgressBar2.Visible = False
            cu2 = False
        ElseIf intTab = 3 Then
            wb3 = WB
            TabPage3.Controls.Add(wb3)
            bolInstInit3 = True
            Label3.Text = strInstInit
            wb3url = Nothing
            wb3title = Nothing
            TabPage3.Text = TabPage3.Name
            ProgressBar3.Visible = False
            cu3 = False
        ElseIf intTab = 4 Then
            wb4 = WB
            TabPage4.Controls.Add(wb4)
            bolInstInit4 = True
            Label4.Text = strInstInit
            wb4url = Nothing
            wb4title = Nothing
            TabPage4.Text = TabPage4.Name
            ProgressBar4.Visible = False
            cu4 = False
        ElseIf intTab = 5 Then
            wb5 = WB
            TabPage5.Controls.Add(wb5)
            bolInstInit5 = True
            Label5.Text = strInstInit
            wb5url = Nothing
            wb5title = Nothing
            TabPage5.Text = TabPage5.Name
            ProgressBar5.Visible = False
            cu5 = False
        End If

        ' Sized from the tab control and anchored on all four sides, so it follows later resizes
        ' of the form.
        WB.Size = New Size(TabControl1.Size.Width - 7, TabControl1.Height - 49)
        WB.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        ' The address bar, title and cursor are shared and belong to the selected tab.
        If intTab <> intSelectTab Then Exit Sub
        adr.Text = strHTTP
        Me.Text = strName
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Shuts the program down in two steps, and only after Form1_FormClosing has set bolExit. The
    ''' first step loads about:blank in each tab that is not fresh, shows the wait screen and starts
    ''' Timer1 in strTimDis mode. Timer1_Tick then sees bolExit and calls back with IsWaited True.
    ''' That call disposes the browsers and the wait screen, saves settings and exits.
    ''' </summary>
    Public Sub exiting(Optional ByVal IsWaited As Boolean = False)
        If bolExit = False Then
            MsgBox("終了処理が不正に呼び出されました。処理を中断します。", , strName)
            Exit Sub
        ElseIf IsWaited = False Then
            If bolInstInit1 = False Then wb1.Navigate(ab)
            If bolInstInit2 = False Then wb2.Navigate(ab)
            If bolInstInit3 = False Then wb3.Navigate(ab)
            If bolInstInit4 = False Then wb4.Navigate(ab)
            If bolInstInit5 = False Then wb5.Navigate(ab)
            ' Any pending timer job, such as a reset or a notice, is dropped with the old timer.
            Timer1.Dispose()
            Timer1 = New System.Windows.Forms.Timer()
            strTimMode = strTimDis
            Timer1.Interval = 3000
            frmWait = New SplashScreen2
            frmWait.Show()
            Timer1.Enabled = True
        Else
            frmWait.Dispose()
            wb1.Dispose()
            wb2.Dispose()
            wb3.Dispose()
            wb4.Dispose()
            wb5.Dispose()
            ' Must run before Me.Dispose, because it reads the form's bounds and state; with the
            ' closing flag it hides the window and ignores a failed save.
            SaveSettings(True)
            Me.Dispose()
            Application.Exit()
        End If
    End Sub

    ''' <summary>
    ''' Acts on the selected tab; errors reach the caller.
    ''' </summary>
    Private Sub wbGoBack()
        If intSelectTab = 1 Then
            wb1.GoBack()
        ElseIf intSelectTab = 2 Then
            wb2.GoBack()
        ElseIf intSelectTab = 3 Then
            wb3.GoBack()
        ElseIf intSelectTab = 4 Then
            wb4.GoBack()
        ElseIf intSelectTab = 5 Then
            wb5.GoBack()
        End If
    End Sub

    Private Sub wbRefresh()
        If intSelectTab = 1 Then
            wb1.Refresh()
        ElseIf intSelectTab = 2 Then
            wb2.Refresh()
        ElseIf intSelectTab = 3 Then
            wb3.Refresh()
        ElseIf intSelectTab = 4 Then
            wb4.Refresh()
        ElseIf intSelectTab = 5 Then
            wb5.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' With AbDispose checked, resets the tab through wbInstInit, or reports strAlready if the
    ''' selected tab is already fresh. Otherwise it only loads about:blank into the selected tab and
    ''' resets the caption to the page name. The fresh check and the blank load follow intSelectTab,
    ''' while the reset uses WB; the callers pass the selected tab's control, so the two agree.
    ''' </summary>
    Private Sub wbABlank(ByVal WB As WebBrowser)
        If AbDisposeToolStripMenuItem.Checked Then
            If (intSelectTab = 1 And bolInstInit1 = True) Or _
            (intSelectTab = 2 And bolInstInit2 = True) Or _
            (intSelectTab = 3 And bolInstInit3 = True) Or _
            (intSelectTab = 4 And bolInstInit4 = True) Or _
            (intSelectTab = 5 And bolInstInit5 = True) Then
                MsgBox(strAlready)
            Else
                wbInstInit(WB)
            End If
        Else
            If intSelectTab = 1 Then
                wb1.Navigate(ab)
                TabPage1.Text = TabPage1.Name
            ElseIf intSelectTab = 2 Then
                wb2.Navigate(ab)
                TabPage2.Text = TabPage2.Name
            ElseIf intSelectTab = 3 Then
                wb3.Navigate(ab)
                TabPage3.Text = TabPage3.Name
            ElseIf intSelectTab = 4 Then
                wb4.Navigate(ab)
                TabPage4.Text = TabPage4.Name
            ElseIf intSelectTab = 5 Then
                wb5.Navigate(ab)
                TabPage5.Text = TabPage5.Name
            End If
        End If
    End Sub

    Private Sub wbGoForward()
        If intSelectTab = 1 Then
            wb1.GoForward()
        ElseIf intSelectTab = 2 Then
            wb2.GoForward()
        ElseIf intSelectTab = 3 Then
            wb3.GoForward()
        ElseIf intSelectTab = 4 Then
            wb4.GoForward()
        ElseIf intSelectTab = 5 Then
            wb5.GoForward()
        End If
    End Sub
#End Region

#Region "Save Settings"
    ''' <summary>
    ''' Copies the four menu choices and the window state into objSetting and saves. When closing,
    ''' it also hides the window and stores the bounds. Otherwise it reruns GetSettingFile, so the
    ''' version dialog shows a file that a first save may have created.
    ''' </summary>
    Private Sub SaveSettings(Optional ByVal IsFormClosing As Boolean = False)
        Dim frmPrev As FormWindowState
        If IsFormClosing = True Then Me.Visible = False
        If AbDisposeToolStripMenuItem.Checked Then
            objSetting.setAbDispose = True
        Else
            objSetting.setAbDispose = False
        End If
        If PrtChkToolStripMenuItem.Checked Then
            objSetting.setPrtChk = True
        Else
            objSetting.setPrtChk = False
        End If
        If ポップアップブロックを利用するToolStripMenuItem.Checked Then
            objSetting.setPopBlock = True
        Else
            objSetting.setPopBlock = False
        End If
        If WaitDisToolStripMenuItem.Checked Then
            objSetting.setWaitDis = True
        Else
            objSetting.setWaitDis = False
        End If
        If IsFormClosing Then
            ' Bounds are read in the Normal state, so a maximized or minimized window stores its
            ' restored position and size. A maximized window, for example, is briefly set Normal,
            ' measured, then maximized again.
            frmPrev = Me.WindowState
            Me.WindowState = FormWindowState.Normal
            objSetting.setLocX = Me.DesktopLocation.X
            objSetting.setLocY = Me.DesktopLocation.Y
            objSetting.setSizeWidth = Me.Size.Width
            objSetting.setSizeHeight = Me.Size.Height
            Me.WindowState = frmPrev
        End If
        ' Read after the state is put back, so the stored state is the one the user left.
        objSetting.setWinState = Me.WindowState
        ' A failed save is passed on to the save-now menu; on exit it is dropped.
        Try
            objSetting.save()
        Catch When IsFormClosing
        End Try
        If Not IsFormClosing Then GetSettingFile()
    End Sub

    ''' <summary>
    ''' Looks in setloc for a subfolder that contains a folder named after the running version, and
    ''' records the user.config path inside it, or strSetFileNotFound. A missing setloc makes
    ''' GetDirectories throw, which ends the search early.
    ''' </summary>
    Private Sub GetSettingFile()
        Dim DirList
        Try
            DirList = System.IO.Directory.GetDirectories(setloc)
        Catch ex As Exception
            strSetLoc = strSetFileNotFound
            frmVer.Label3.Text = "Settings File : " & vbCrLf & strSetLoc
            Exit Sub
        End Try
        Dim intCnt As Integer = 0
        ' Tries indexes 0 to 50 in order. Indexes past the end of DirList throw
        ' IndexOutOfRangeException, which is ignored, so a short list runs on to 50. With two
        ' subfolders where only the second holds the version folder, intCnt 1 matches and the loop
        ' ends; if none matches, index 50 sets the not-found text.
        While intCnt <= 50
            Try
                If System.IO.Directory.Exists(DirList.GetValue(intCnt) & "\" & strVer) Then
                    strSetLoc = DirList.GetValue(intCnt) & "\" & strVer & "\user.config"
                    Exit While
                End If
            Catch ex As IndexOutOfRangeException
            End Try
            If intCnt = 50 Then
                strSetLoc = strSetFileNotFound
            End If
            intCnt = intCnt + 1
        End While
        frmVer.Label3.Text = "Settings File : " & vbCrLf & strSetLoc
    End Sub
#End Region

#Region "Timer"
    ''' <summary>
    ''' Runs the second step of the job strTimMode names. PopBlk and wbInstInit also call it
    ''' directly to finish a pending job early.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If strTimMode = strTimDis Then
            ' Disabled before disposal, so the Enabled checks in PopBlk and wbInstInit see no
            ' pending job; the next job creates a new timer.
            Timer1.Enabled = False
            Timer1.Dispose()
            If bolExit Then
                exiting(True)
            Else
                If WaitDisToolStripMenuItem.Checked Then
                    ' Second phase of a reset: wbInstInit with bolWaited True rebuilds the control
                    ' held in DWB and closes the wait screen.
                    wbInstInit(DWB, True)
                Else
                    wbRebuild(DWB)
                End If
            End If
        ElseIf strTimMode = strTimPopBlk Then
            ' Restores the address bar for the tab selected now, which may differ from the tab
            ' that blocked the pop-up.
            Timer1.Enabled = False
            Timer1.Dispose()
            adr.BackColor = colBack
            adr.ForeColor = colFore
            If intSelectTab = 1 Then
                ' A stored address equal to the notice text is dropped, and the placeholder is
                ' shown instead.
                If wb1url = strPopBlkTxt Then
                    adr.Text = strHTTP
                    wb1url = Nothing
                Else
                    adr.Text = wb1url
                End If
            ElseIf intSelectTab = 2 Then
                If wb2url = strPopBlkTxt Then
                    adr.Text = strHTTP
                    wb2url = Nothing
                Else
                    adr.Text = wb2url
                End If
            ElseIf intSelectTab = 3 Then
                If wb3url = strPopBlkTxt Then
                    adr.Text = strHTTP
                    wb3url = Nothing
                Else
                    adr.Text = wb3url
                End If
            ElseIf intSelectTab = 4 Then
                If wb4url = strPopBlkTxt Then
                    adr.Text = strHTTP
                    wb4url = Nothing
                Else
                    adr.Text = wb4url
                End If
            ElseIf intSelectTab = 5 Then
                If wb5url = strPopBlkTxt Then
                    adr.Text = strHTTP
                    wb5url = Nothing
                Else
                    adr.Text = wb5url
                End If
            End If
            ' ReadOnly is lifted only here, so the bar stays locked until the notice ends.
            adr.ReadOnly = False
        End If
        ' Reset after either job, so a later direct call finds nothing pending.
        strTimMode = strTimNo
    End Sub
#End Region

    Private Sub 以前のバージョンの設定を移行するToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 以前のバージョンの設定を移行するToolStripMenuItem.Click
        ' Asks for the source version and then the target version, each in its own dialog;
        ' cancelling either one aborts. The form is then closed through Form1_FormClosing, and Run
        ' is called only when the exit was confirmed. The menu item is hidden in the designer.
        Dim frmOldVer As New Dialog4
        frmOldVer.Text = strName
        frmOldVer.Label1.Text = "移行元のバージョンを入力してください"
        frmOldVer.ShowDialog()
        If frmOldVer.DialogResult = Windows.Forms.DialogResult.Cancel Then
            frmOldVer.Dispose()
            Exit Sub
        End If
        Dim strOld As String = frmOldVer.TextBox1.Text
        frmOldVer.Dispose()
        frmOldVer = New Dialog4
        frmOldVer.Label1.Text = "移行先のバージョンを入力してください"
        frmOldVer.TextBox1.Text = Nothing
        frmOldVer.ShowDialog()
        ' The text is read before the Cancel check but is used only after it.
        Dim strNew As String = frmOldVer.TextBox1.Text
        If frmOldVer.DialogResult = Windows.Forms.DialogResult.Cancel Then
            frmOldVer.Dispose()
            Exit Sub
        End If
        MsgBox(strOld & "から" & strNew & "へ設定ファイルを移行するためにSimpleWebBrowserを終了します")
        ' sender here is the menu item, whose text is not "True", so Form1_FormClosing never takes
        ' its delete step on this path.
        Form1_FormClosing(sender, eMenuExit)
        If bolExit Then Run(strLoc, "Move", strOld, strNew)
        frmOldVer.Dispose()
    End Sub
#End Region
End Class
