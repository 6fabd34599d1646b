''' <summary>
''' Fills the five labels with one summary per tab, built from Form1's shared per-tab init flags,
''' titles and addresses, when the dialog loads.
''' </summary>
Public Class Dialog2

    Private Sub Dialog2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label1.Text = PageInfo("TabPage1", Form1.bolInstInit1, Form1.wb1title, Form1.wb1url)
        Label2.Text = PageInfo("TabPage2", Form1.bolInstInit2, Form1.wb2title, Form1.wb2url)
        Label3.Text = PageInfo("TabPage3", Form1.bolInstInit3, Form1.wb3title, Form1.wb3url)
        Label4.Text = PageInfo("TabPage4", Form1.bolInstInit4, Form1.wb4title, Form1.wb4url)
        Label5.Text = PageInfo("TabPage5", Form1.bolInstInit5, Form1.wb5title, Form1.wb5url)
    End Sub

    ''' <summary>
    ''' A fresh tab has no page, whatever its fields still hold.
    ''' </summary>
    Private Function PageInfo(ByVal strTab As String, ByVal bolInit As Boolean, ByVal strTitle As String, ByVal strUrl As String) As String
        ' The init flag alone decides. A tab marked fresh shows the not-opened line even if its
        ' title and address still hold old values.
        If bolInit Then
            Return strTab & vbCrLf & "    ページは開かれていません"
        End If
        Return strTab & vbCrLf & "    タイトル : " & strTitle & vbCrLf & "    アドレス : " & strUrl
    End Function

End Class
