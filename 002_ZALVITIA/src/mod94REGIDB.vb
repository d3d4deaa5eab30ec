' Loads the partner master for the current chain by handing a query to a shared database dialog.
' The query goes in through the MySQL_MODE and MySQL_SQL globals, and the results come back in
' MySQL_REC and MySQL_CNT. Data rows are split on "<>" and copied into M_TORI_TB, and M_TORI_CNT
' is then set to the number of rows loaded.
Option Strict On
Option Explicit On

Imports System.Security.Cryptography

Module mod94REGIDB
    '■関数名：M_TORIHIKI_GETALL
    '■機能　：取引先マスタダウンロード
    '■戻値　：True:正常終了   False:異常終了
    Public Function M_TORIHIKI_GETALL() As Boolean
        M_TORIHIKI_GETALL = False

        Try
            MySQL_MODE = "select"
            MySQL_SQL = "select * from m_torihiki where trichcd = " & M_CHAIN.CHACODE & " order by tricode"
            My.Forms.frm09OnRegiDB.ShowDialog()
            Dim idx As Integer = 0
            ' The last record carries the status. If MySQL_CNT is 0, this index is -1 and throws,
            ' which the Catch turns into a False result.
            If MySQL_REC(MySQL_CNT - 1) = MySQL_OK Then
                ' Only the records between the first and the last are data. For example, MySQL_CNT
                ' = 5 reads records 1–3 and gives three entries.
                For iii As Integer = 1 To (MySQL_CNT - 2)
                    Dim part() As String
                    ' Field part(0) is ignored. A row with fewer than nine fields, or a
                    ' non-numeric part(1) or part(8), throws and ends the load.
                    part = Split(MySQL_REC(iii), "<>")
                    ReDim Preserve M_TORI_TB(idx)
                    M_TORI_TB(idx).D0010 = CInt(part(1))
                    M_TORI_TB(idx).D0020 = part(2)
                    ' D0030, D0035 and D0100 are fixed defaults, not values taken from the query.
                    M_TORI_TB(idx).D0030 = CStr(0)
                    M_TORI_TB(idx).D0035 = 0
                    M_TORI_TB(idx).D0040 = part(3)
                    M_TORI_TB(idx).D0050 = part(4)
                    M_TORI_TB(idx).D0060 = part(5)
                    M_TORI_TB(idx).D0070 = part(6)
                    M_TORI_TB(idx).D0080 = part(7)
                    M_TORI_TB(idx).D0090 = CInt(part(8))
                    M_TORI_TB(idx).D0100 = "000"
                    idx += 1
                Next
                M_TORIHIKI_GETALL = True
            End If
            ' If the status is not OK the count becomes 0 and False is returned.
            M_TORI_CNT = CShort(idx)
        Catch ex As Exception
            ' When an error occurs, the count assignment above is skipped. M_TORI_CNT keeps its
            ' old value while M_TORI_TB may already hold rows that were grown partway through.
            TraceOut("取引マスタ　一括ダウンロード　失敗", 0)
            ERROR_MESSAGE("mod94REGIDB", "M_TORIHIKI_GETALL", ex.Message)
        End Try
    End Function

End Module
