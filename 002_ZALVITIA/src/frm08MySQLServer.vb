''' <summary>
''' On load, points the embedded browser at a web endpoint with MySQL_MODE and the URL-escaped
''' MySQL_SQL as query parameters, so both must be set before the form is shown. When the page
''' finishes loading, the response is split into lines and the data lines are kept. Those lines go
''' into the shared MySQL_REC array, their count goes into MySQL_CNT, and the form then closes
''' itself.
''' </summary>
Public Class frm08MySQLServer
    '******************************************************************************************
    '   メインルーチン
    '   内容:   MySQLによるデータ選択、変更、追加、行消去を行う
    '           WebBrowserを使い、WebサーバーからMySQLへのアクセスを行う。
    '           ONPHRのフォームではWebBrowserを使わない。
    '******************************************************************************************
    Private Sub frm09MySQLServer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Online服务器上的URL
        WebBrowser1.Url = New Uri("http://www.dbrelay-host.example/phpdev/mysql.php?mode=" +
                                      MySQL_MODE + "&sql=" + Uri.EscapeDataString(MySQL_SQL))
    End Sub

    Private Sub WebBrowser1_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) _
        Handles WebBrowser1.DocumentCompleted
        ' Lines that are blank, start with "<!", or are exactly "<pre>" or "</pre>" are dropped.
        ' For example, the lines "<pre>", "a 1", "b 2" and "</pre>" give MySQL_REC = {"a 1", "b
        ' 2"} and MySQL_CNT = 2.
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
                ' The array grows by one slot for each kept line and is never cleared first, so
                ' with zero kept lines it still holds earlier results; trust MySQL_CNT, not its
                ' length.
                MySQL_REC(cnt) = arr(i)
                cnt += 1
            End If
        Next
        MySQL_CNT = cnt

        Me.Close()
    End Sub
End Class
