Option Strict Off
Option Explicit On

Partial Module mod70MPOSMST

    ''' <summary>
    ''' Builds a SELECT in the shared MySQL_MODE and MySQL_SQL globals and shows frm09OnRegiDB. It
    ''' then rebuilds M_BUMP_TB from MySQL_REC and MySQL_CNT, and returns True only when the last
    ''' record equals MySQL_OK.
    ''' </summary>
    Function M_BUMP_GETALL(ByVal intBUMON As Integer) As Boolean

        M_BUMP_GETALL = False

        Try

            Dim intCNT As Integer
            Dim buf() As String

            MySQL_MODE = "select"
            MySQL_SQL = ""

            MySQL_SQL = MySQL_SQL & "SELECT * FROM M_BUMP"
            MySQL_SQL = MySQL_SQL & " WHERE chain =  " & SYS_CHAIN_CODE
            MySQL_SQL = MySQL_SQL & "   %a% D0010 =  " & intBUMON

            frm09OnRegiDB.ShowDialog()

            ' intCNT is zeroed before the status check, so a failed query still sets M_BUMP_CNT to
            ' 0 while earlier M_BUMP_TB entries stay in the array.
            intCNT = 0
            ' 終了コードのチェック
            If MySQL_REC(MySQL_CNT - 1) = MySQL_OK Then
                ' レコード展開（最後のEndcodeは除く）
                For ii As Integer = 1 To MySQL_CNT - 2
                    ' Record 0 and the final status record are skipped, so with MySQL_CNT = 5 rows
                    ' 1 to 3 are loaded. Fields are split on "<>", and buf(0) and buf(3) are not
                    ' copied.
                    buf = Split(MySQL_REC(ii), "<>")
                    ' ReDim Preserve grows the table by one slot per row and keeps the rows
                    ' already loaded.
                    ReDim Preserve M_BUMP_TB(intCNT)
                    M_BUMP_TB(intCNT).D0010 = buf(1)
                    M_BUMP_TB(intCNT).D0020 = buf(2)
                    M_BUMP_TB(intCNT).D0110 = buf(4)
                    M_BUMP_TB(intCNT).D0120 = buf(5)
                    M_BUMP_TB(intCNT).D0130 = buf(6)
                    M_BUMP_TB(intCNT).D0140 = buf(7)
                    intCNT = intCNT + 1
                Next
                M_BUMP_GETALL = True
            End If
            M_BUMP_CNT = intCNT

        Catch ex As Exception
            ' エラー処理
            ERROR_MESSAGE("", "M_BUMP_GETALL", ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Writes D0110 to D0140 from the global M_BUMP to the row matched by chain, D0010 and D0020,
    ''' so M_BUMP must be filled before the call. Text values go through SQL_ESC and are quoted,
    ''' while the numeric keys are inserted bare.
    ''' </summary>
    Function M_BUMP_UPD() As Boolean

        M_BUMP_UPD = False

        Try

            ' M_BUMP UPDATE
            MySQL_MODE = "update"
            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "UPDATE M_BUMP"
            MySQL_SQL = MySQL_SQL & "   SET D0110 = '" & SQL_ESC(M_BUMP.D0110) & "'"
            MySQL_SQL = MySQL_SQL & "     , D0120 = '" & SQL_ESC(M_BUMP.D0120) & "'"
            MySQL_SQL = MySQL_SQL & "     , D0130 = '" & SQL_ESC(M_BUMP.D0130) & "'"
            MySQL_SQL = MySQL_SQL & "     , D0140 = '" & SQL_ESC(M_BUMP.D0140) & "'"
            MySQL_SQL = MySQL_SQL & " WHERE chain =  " & SYS_CHAIN_CODE
            MySQL_SQL = MySQL_SQL & "   %a% D0010 =  " & M_BUMP.D0010
            MySQL_SQL = MySQL_SQL & "   %a% D0020 = '" & SQL_ESC(M_BUMP.D0020) & "'"
            frm09OnRegiDB.ShowDialog()

            ' Unlike M_BUMP_GETALL, success is read from the first record, MySQL_REC(0).
            If MySQL_REC(0) = MySQL_OK Then
                M_BUMP_UPD = True
            End If

        Catch ex As Exception
            ' エラー処理
            ERROR_MESSAGE("", "M_BUMP_UPD", ex.Message)
        End Try

    End Function
End Module
