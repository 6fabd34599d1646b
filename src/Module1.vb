''' <summary>
''' Runs one maintenance pass for SimpleWebBrowser and then offers to start the browser. Run stores
''' its arguments in module fields, and Main reads them to choose a step. In delete mode it removes
''' the settings folder, and in move mode it copies one version's user.config into another version's
''' folder. Each step first asks for confirmation in a Yes/No box and writes its progress to the
''' console. Main then calls launch in every mode, even after a declined or failed step.
''' </summary>
Public Module Module1

    ''' <summary>
    ''' Folder that holds SimpleWebBrowser.exe, set by Run and later joined with the exe name in
    ''' launch.
    ''' </summary>
    Dim strLoc As String

    Const strMdLch As String = "Launch"
    Const strMdDel As String = "Delete"
    Const strMdMv As String = "Move"
    ''' <summary>
    ''' Compared only against strMdDel and strMdMv, so any other value, Nothing included, goes
    ''' straight to launch.
    ''' </summary>
    Dim Mode As String

    ''' <summary>
    ''' Source and target version folder names, passed unchanged to mov.
    ''' </summary>
    Dim BefVer As String
    Dim AfVer As String

    ''' <summary>
    ''' The fields set here keep their values until the next Run, and Main reads only these fields.
    ''' </summary>
    Public Sub Run(Optional ByVal loc As String = Nothing,
    Optional ByVal md As String = Nothing,
    Optional ByVal bef As String = Nothing,
    Optional ByVal af As String = Nothing)

        strLoc = loc
        Mode = md

        BefVer = bef
        AfVer = af

        Main()

    End Sub

    Sub Main()


        System.Console.WriteLine("SimpleWebBrowser本体位置：" & strLoc)
        System.Console.WriteLine("動作モード：" & Mode)

        ' The two mode checks are independent, but the constants differ, so at most one step runs
        ' before launch.
        If Mode = strMdDel Then
            del()
        End If

        If Mode = strMdMv Then
            mov(BefVer, AfVer)
        End If

        ' IsStandAlone keeps its default of False here, so the user always sees the restart
        ' wording.
        launch(strLoc)

    End Sub

    Public Sub del()

        System.Console.WriteLine("SimpleebBrowserの設定ファイルを削除します。よろしいですか?")

        If MsgBox("SimpleebBrowserの設定ファイルを削除します。よろしいですか?", vbYesNo, "SimpleWebBrowser") = vbYes Then
            '[はい]をクリックした時の処理
            System.Console.WriteLine("Yes")
            ' The settings root is built from USERPROFILE, and mov builds the same path.
            Dim CONFDIR As String = System.Environment.GetEnvironmentVariable("USERPROFILE") & "\Local Settings\Application Data\SWB"

            Try
                ' The True flag deletes subfolders and files as well; a missing folder throws, and
                ' the Catch below reports it.
                System.IO.Directory.Delete(CONFDIR, True)
                System.Console.WriteLine("Setting Files Delete Successful.")

            Catch ex As Exception
                System.Console.WriteLine("Error Corrupted." & ex.Message)
                MsgBox("削除エラー。" & ex.Message)
            End Try

        Else
            '[いいえ]をクリックした時の処理
            System.Console.WriteLine("No")
        End If
    End Sub

    ''' <summary>
    ''' bef and af are version folder names, such as 1.0.0.0, as Run hands them on.
    ''' </summary>
    Public Sub mov(ByVal bef As String, ByVal af As String)

        System.Console.WriteLine("バージョン" & bef & "の設定ファイルを" & af & "に移行します。よろしいですか?")
        Dim CONFDIR As String = System.Environment.GetEnvironmentVariable("USERPROFILE") & "\Local Settings\Application Data\SWB"
        ' The subdirectory of CONFDIR that holds the source version's user.config. Without one, or
        ' without CONFDIR, it stays Nothing and the copy below reports the missing file.
        Dim CONFDIRT As String = Nothing
        If System.IO.Directory.Exists(CONFDIR) Then CONFDIRT = Array.Find(System.IO.Directory.GetDirectories(CONFDIR), Function(d) System.IO.File.Exists(d & "\" & bef & "\user.config"))


        If MsgBox("バージョン" & bef & "の設定ファイルを" & af & "に移行します。よろしいですか?", vbYesNo, "SimpleWebBrowser") = vbYes Then
            '[はい]をクリックした時の処理
            System.Console.WriteLine("Yes")

            ' File.Copy without overwrite throws if the destination exists, so the old file is
            ' deleted first. A target version without user.config, or without its folder, gets
            ' the copy too.
            If System.IO.File.Exists(CONFDIRT & "\" & af & "\user.config") = True Then
                System.Console.WriteLine("移行先のファイルを削除しています")
                System.IO.File.Delete(CONFDIRT & "\" & af & "\user.config")
            End If

            System.Console.WriteLine("ファイルを移行しています")

            Try
                'Move Config file.
                If CONFDIRT IsNot Nothing Then System.IO.Directory.CreateDirectory(CONFDIRT & "\" & af)
                System.IO.File.Copy(CONFDIRT & "\" & bef & "\user.config", CONFDIRT & "\" & af & "\user.config")
                System.Console.WriteLine("File Copy Successful.")

            Catch ex As Exception
                System.Console.WriteLine("Error Corrupted." & ex.Message)
                MsgBox("ファイルをコピーできません" & ex.Message)
            End Try


        End If
    End Sub

    ''' <summary>
    ''' Location is untyped and is passed straight to Path.Combine. IsStandAlone changes only the
    ''' prompt wording, because both branches start the same exe, and a No answer only writes to the
    ''' console.
    ''' </summary>
    Public Sub launch(ByVal Location, Optional ByVal IsStandAlone = False)

        If IsStandAlone Then
            System.Console.WriteLine("処理が完了しました。SimpleWebBrowserを起動しますか?")

            If MsgBox("処理が完了しました。" & vbCrLf & "SimpleWebBrowserを起動しますか?", vbYesNo, "SimpleWebBrowser") = vbYes Then
                '[はい]をクリックした時の処理
                System.Console.WriteLine("Yes")
                System.Console.WriteLine("SimpleWebBrowser Launching...")
                Call System.Diagnostics.Process.Start(System.IO.Path.Combine(Location, "SimpleWebBrowser.exe"))
            Else
                System.Console.WriteLine("No")
                System.Console.WriteLine("SWB_Tools Suspending...")
            End If
        Else

            System.Console.WriteLine("処理が完了しました。SimpleWebBrowserを再起動しますか?")

            If MsgBox("処理が完了しました。" & vbCrLf & "SimpleWebBrowserを再起動しますか?", vbYesNo, "SimpleWebBrowser") = vbYes Then
                '[はい]をクリックした時の処理
                System.Console.WriteLine("Yes")
                System.Console.WriteLine("SimpleWebBrowser Launching...")
                Call System.Diagnostics.Process.Start(System.IO.Path.Combine(Location, "SimpleWebBrowser.exe"))
            Else
                System.Console.WriteLine("No")
                System.Console.WriteLine("SWB_Tools Suspending...")
            End If
        End If
    End Sub


End Module
