''' <summary>
''' Sends SQL to a relay server whose base URL is M_CHAIN.CHASVER and collects the text lines it
''' returns. The lines go into the shared MySQL_REC array and their count into MySQL_CNT. Parsing
''' works as in frm08MySQLServer: blank lines, "&lt;!" lines and bare "&lt;pre&gt;"/"&lt;/pre&gt;"
''' lines are dropped. If no relay server is configured, no request is made; the timEND timer closes
''' the form and the shared results are left as they were. In "mline" mode, several statements from
''' MySQL_SQL_TB travel as numbered parameters in one request.
''' </summary>
Public Class frm09OnRegiDB

    '******************************************************************************************
    '   メインルーチン
    '   内容:   MySQLによるデータ選択、変更、追加、行消去を行う
    '           WebBrowserを使い、WebサーバーからMySQLへのアクセスを行う。
    '           ONPHRのフォームではWebBrowserを使わない。
    '******************************************************************************************
    Private Sub frm09OnRegiDB_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If M_CHAIN.CHASVER = "" Then        ' 中継サーバの有無のチェック
            ' Without a relay server, the form closes on the timer's first tick instead of loading
            ' a page.
            timEND.Enabled = True
        Else
            'Online服务器上的URL
            Dim url As String = M_CHAIN.CHASVER + "/phpdev/onregidb.php?mode=" + MySQL_MODE
            If MySQL_MODE = "mline" Then
                Dim i As Integer = 0
                ' The loop variable cnt is not used in the URL; i supplies the parameter number
                ' and the MySQL_SQL_TB index. For example, MySQL_SQL_CNT = 2 gives
                ' &sql0=...&sql1=...&sql2=.
                For cnt = 0 To MySQL_SQL_CNT - 1
                    url += "&sql" + i.ToString + "=" + Uri.EscapeDataString(MySQL_SQL_TB(i))
                    i += 1
                Next
                ' An empty parameter numbered one past the last statement is always appended, so a
                ' count of zero sends just &sql0=.
                url += "&sql" + i.ToString + "="
            Else
                ' Any other mode sends the single statement in MySQL_SQL as the parameter sql.
                url += "&sql=" + Uri.EscapeDataString(MySQL_SQL)
            End If
            WebBrowser1.Url = New Uri(url)
        End If
    End Sub


    Private Sub WebBrowser1_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) _
        Handles WebBrowser1.DocumentCompleted
        Dim arr() As String = WebBrowser1.DocumentText.Split(vbLf)
        Dim ln As Integer = arr.Length
        Dim cnt As Integer = 0
        Dim i As Integer
        For i = 0 To ln - 1
            '-------------------------------------------------------------------------------
            '   SELECT分 (ONPHRのフォームではWebBrowserを使わない　SELECTのみ)
            '   ONPHRでは MySQL_CNT でレコード数を返し、MySQL_DATA_SET(,)で取得している
            '-------------------------------------------------------------------------------
            If Trim(arr(i)) = "" Then
            ElseIf Mid(arr(i), 1, 2) = "<!" Then
            ElseIf arr(i) = "<pre>" Then
            ElseIf arr(i) = "</pre>" Then
            Else
                '--------------------------------------------------
                '   WebからのHTML出力情報の格納 ※SELECTコマンドの場合は出力内容は半角スペース区切りである
                '--------------------------------------------------
                ReDim Preserve MySQL_REC(cnt)
                MySQL_REC(cnt) = arr(i)
                cnt += 1
            End If
        Next
        ' The count is set before Close, so it is ready when the caller resumes.
        MySQL_CNT = cnt
        Me.Close()
    End Sub
    '-----------------------------------------------------------------------------------------------------------------------------
    '   タイマーＩｎｔ処理
    '-----------------------------------------------------------------------------------------------------------------------------
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles timEND.Tick
        ' The timer is disabled first so a further tick cannot call Close again.
        timEND.Enabled = False
        Me.Close()
    End Sub
End Class
