Option Strict Off
Option Explicit On

Partial Module mod70MPOSMST
    '-------------------------------------------------------------------------------
    '　機能：予算テーブルの登録を行う
    '　引数：
    '　戻値：True...成功、False...失敗
    '-------------------------------------------------------------------------------
    Public Function M_YSAN_UPD_ZAIKO() As Boolean

        ' The result starts as False, so it stays False both when the Catch runs and when the
        ' executor reports anything but MySQL_OK.
        M_YSAN_UPD_ZAIKO = False

        Try

            Dim strSQL As String = ""
            ' Builds an UPDATE from the shared M_YSAN record, so the caller must fill M_YSAN
            ' first. D0120 is written quoted as text and D0130 unquoted as a number. The row is
            ' chosen by the pair D0010 and D0020, so every row matching both keys gets the same
            ' values.
            strSQL = strSQL & "UPDATE M_YSAN"
            strSQL = strSQL & "   SET D0120 = '" & M_YSAN.D0120 & "'"
            strSQL = strSQL & "     , D0130 =  " & M_YSAN.D0130 & ""
            strSQL = strSQL & " WHERE D0010 =  " & M_YSAN.D0010 & ""
            strSQL = strSQL & "   AND D0020 =  " & M_YSAN.D0020 & ""
            ' The statement is handed over through the shared MySQL_MODE and MySQL_SQL values. The
            ' modal frm09OnRegiDB dialog then runs it and fills MySQL_REC, so both values must be
            ' set before ShowDialog is called.
            MySQL_MODE = "update"
            MySQL_SQL = strSQL

            frm09OnRegiDB.ShowDialog()

            ' For update and delete statements the status is read from slot 0 of MySQL_REC. Select
            ' calls read it from slot MySQL_CNT - 1 instead.
            If MySQL_REC(0) = MySQL_OK Then
                M_YSAN_UPD_ZAIKO = True
            End If

        Catch ex As Exception
            ' The error is reported with an empty module label and the function returns False, so
            ' callers only need the Boolean to decide whether the update happened.
            Call ERROR_MESSAGE("", "M_YSAN_UPD_ZAIKO", ex.Message)
        End Try

    End Function

    '-------------------------------------------------------------------------------
    '　機能：予算テーブルの年度レコードを削除する
    '　引数：
    '　戻値：True...成功、False...失敗
    '-------------------------------------------------------------------------------
    Public Function M_YSAN_DEL(ByVal intNENDO As Integer) As Boolean

        M_YSAN_DEL = False

        Try

            Dim strSQL As String = ""
            ' Removes every M_YSAN row whose D0010 equals intNENDO, whatever its D0020 value. The
            ' year is inserted unquoted because it is an Integer.
            strSQL = strSQL & "DELETE FROM M_YSAN"
            strSQL = strSQL & " WHERE D0010 = " & intNENDO
            MySQL_MODE = "delete"
            MySQL_SQL = strSQL

            frm09OnRegiDB.ShowDialog()

            ' A True result only means the executor reported MySQL_OK; a delete that matched no
            ' rows is not told apart here.
            If MySQL_REC(0) = MySQL_OK Then
                M_YSAN_DEL = True
            End If

        Catch ex As Exception
            Call ERROR_MESSAGE("", "M_YSAN_DEL", ex.Message)
        End Try

    End Function

    '-------------------------------------------------------------------------------
    '　機能：科目テーブルの取込を行う
    '　引数：
    '　戻値：True...成功、False...失敗
    '-------------------------------------------------------------------------------
    Public Function MSTDB_IMPORT() As Boolean

        MSTDB_IMPORT = False

        Try

            ' Writes one trace line and then reports success; no table is read or written inside
            ' this function. The Catch can only run if TraceOut itself throws.
            Call TraceOut("M_SWAK インポート", 0)

            MSTDB_IMPORT = True

        Catch ex As Exception
            Call ERROR_MESSAGE("", "MSTDB_IMPORT", ex.Message)
        End Try

    End Function

    '-------------------------------------------------------------------------------
    '　機能：日報データー再計算を行う（振替伝票用）
    '　引数：
    '　戻値：True...成功、False...失敗
    '-------------------------------------------------------------------------------
    Public Function D_NIPO_SIWAKE_GETALL(ByVal strTENPO As String, ByVal strKIKAN1 As String, ByVal strKIKAN2 As String, _
                                         Optional ByVal strKUBUN1 As String = "", Optional ByVal strKUBUN2 As String = "") As Boolean
        Dim intD_NIPO_CNT As Integer
        Dim strARY() As String
        Dim strKUBUN1addGROUP As String
        Dim strKUBUN2addGROUP As String

        D_NIPO_SIWAKE_GETALL = False

        Try

            ' A flag value of exactly "1" adds an extra grouping column; any other value,
            ' including the default "", leaves the grouping unchanged. With strKUBUN1 = "1" and
            ' strKUBUN2 = "" the clause becomes "GROUP BY D0010, D0015, D0020, D0025, D0030,
            ' D0100, ...".
            strKUBUN1addGROUP = ""
            If strKUBUN1 = "1" Then
                strKUBUN1addGROUP = ", D0025"
            End If

            strKUBUN2addGROUP = ""
            If strKUBUN2 = "1" Then
                strKUBUN2addGROUP = ", D0038"
            End If

            'レコード件数の取得
            intD_NIPO_CNT = 0

            '現金収入
            MySQL_MODE = "select"
            ' The first query takes every daily row whose D0015 is not 9. It sums D0090 and D0095
            ' per group, and the group also includes D0030 and the optional D0025/D0038 columns.
            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "SELECT D0010, D0015, D0020"
            MySQL_SQL = MySQL_SQL & ", SUM(D0090) AS T0090"
            MySQL_SQL = MySQL_SQL & ", SUM(D0095) AS T0095"
            MySQL_SQL = MySQL_SQL & ", D0100, D0105, D0110, D0115, D0120, D0125, D0130, D0135, D0150, D0180, D0185, D0190, D0195, D0220"
            MySQL_SQL = MySQL_SQL & "  FROM D_NIPO"
            MySQL_SQL = MySQL_SQL & " WHERE chain  =  " & SYS_CHAIN_CODE
            ' An empty store code leaves out the userid condition, so rows for every store in the
            ' chain are summed. Extra conditions are joined with the same %a% token used
            ' throughout this module.
            If strTENPO <> "" Then
                MySQL_SQL = MySQL_SQL & "   %a% userid =  " & strTENPO
            End If
            ' Equal bounds give an equality test; otherwise the range is inclusive on both ends.
            ' Both bounds are compared as quoted text, so they must share the stored format of
            ' D0010.
            If strKIKAN1 = strKIKAN2 Then
                MySQL_SQL = MySQL_SQL & "   %a% D0010  = '" & strKIKAN1 & "'"
            Else
                MySQL_SQL = MySQL_SQL & "   %a% D0010 >= '" & strKIKAN1 & "'"
                MySQL_SQL = MySQL_SQL & "   %a% D0010 <= '" & strKIKAN2 & "'"
            End If
            MySQL_SQL = MySQL_SQL & "   %a% D0015 <> 9"
            MySQL_SQL = MySQL_SQL & " GROUP BY D0010, D0015, D0020" & strKUBUN1addGROUP & ", D0030" & strKUBUN2addGROUP _
                                  & ", D0100, D0105, D0110, D0115, D0120, D0125, D0130, D0135, D0150, D0180, D0185, D0190, D0195, D0220"
            MySQL_SQL = MySQL_SQL & " ORDER BY D0010, D0015, D0020" & strKUBUN1addGROUP & ", D0030" & strKUBUN2addGROUP

            '処理の指示
            frm09OnRegiDB.ShowDialog()

            '実行結果取得
            If MySQL_REC(MySQL_CNT - 1) = MySQL_OK Then
                ' The loop skips slot 0 and slot MySQL_CNT - 1, which holds the status. With
                ' MySQL_CNT = 5, for example, rows come from slots 1 to 3 and the status from slot
                ' 4. A failed status simply adds no rows, and the remaining queries still run.
                For iRow As Integer = 1 To MySQL_CNT - 2
                    ' Fields are split on "<>" and read by position. Index 3 is the T0090 sum and
                    ' index 4 the T0095 sum, so the column order in the SELECT must stay in step
                    ' with these indexes.
                    strARY = Split(MySQL_REC(iRow), "<>")
                    ' ReDim Preserve grows the array by one slot per row while keeping earlier
                    ' rows, including those from the previous queries.
                    ReDim Preserve D_NIPO_TB(intD_NIPO_CNT)
                    D_NIPO_TB(intD_NIPO_CNT).D0010 = strARY(0)
                    D_NIPO_TB(intD_NIPO_CNT).D0015 = CInt(strARY(1))
                    D_NIPO_TB(intD_NIPO_CNT).D0020 = CInt(strARY(2))
                    D_NIPO_TB(intD_NIPO_CNT).D0090 = CInt(strARY(3))
                    ' CInt throws on an empty string, so an empty sum is stored as 0 rather than
                    ' ending the whole load in the Catch. Fields 15 and 17 below are handled the
                    ' same way; fields 1 to 3 get no such guard.
                    If strARY(4) = "" Then
                        D_NIPO_TB(intD_NIPO_CNT).D0095 = 0
                    Else
                        D_NIPO_TB(intD_NIPO_CNT).D0095 = CInt(strARY(4))
                    End If
                    D_NIPO_TB(intD_NIPO_CNT).D0100 = strARY(5)
                    D_NIPO_TB(intD_NIPO_CNT).D0105 = strARY(6)
                    D_NIPO_TB(intD_NIPO_CNT).D0110 = strARY(7)
                    D_NIPO_TB(intD_NIPO_CNT).D0115 = strARY(8)
                    D_NIPO_TB(intD_NIPO_CNT).D0120 = strARY(9)
                    D_NIPO_TB(intD_NIPO_CNT).D0125 = strARY(10)
                    D_NIPO_TB(intD_NIPO_CNT).D0130 = strARY(11)
                    D_NIPO_TB(intD_NIPO_CNT).D0135 = strARY(12)
                    D_NIPO_TB(intD_NIPO_CNT).D0150 = strARY(13)
                    D_NIPO_TB(intD_NIPO_CNT).D0180 = strARY(14)
                    If strARY(15) = "" Then
                        D_NIPO_TB(intD_NIPO_CNT).D0185 = 0
                    Else
                        D_NIPO_TB(intD_NIPO_CNT).D0185 = CInt(strARY(15))
                    End If
                    D_NIPO_TB(intD_NIPO_CNT).D0190 = strARY(16)
                    If strARY(17) = "" Then
                        D_NIPO_TB(intD_NIPO_CNT).D0195 = 0
                    Else
                        D_NIPO_TB(intD_NIPO_CNT).D0195 = CInt(strARY(17))
                    End If
                    D_NIPO_TB(intD_NIPO_CNT).D0220 = strARY(18)

                    intD_NIPO_CNT = intD_NIPO_CNT + 1
                Next
            End If

            '入金・売掛金
            MySQL_SQL = ""
            ' The second query takes only rows with D0015 = 9 and D0030 = 7. Neither D0030 nor the
            ' optional KUBUN columns are grouped on here, so the flags have no effect on this
            ' part.
            MySQL_SQL = MySQL_SQL & "SELECT D0010, D0015, D0020"
            MySQL_SQL = MySQL_SQL & ", SUM(D0090) AS T0090"
            MySQL_SQL = MySQL_SQL & ", SUM(D0095) AS T0095"
            MySQL_SQL = MySQL_SQL & ", D0100, D0105, D0110, D0115, D0120, D0125, D0130, D0135, D0150, D0180, D0185, D0190, D0195, D0220"
            MySQL_SQL = MySQL_SQL & "  FROM D_NIPO"
            MySQL_SQL = MySQL_SQL & " WHERE chain  =  " & SYS_CHAIN_CODE
            If strTENPO <> "" Then
                MySQL_SQL = MySQL_SQL & "   %a% userid =  " & strTENPO
            End If
            If strKIKAN1 = strKIKAN2 Then
                MySQL_SQL = MySQL_SQL & "   %a% D0010 = '" & strKIKAN1 & "'"
            Else
                MySQL_SQL = MySQL_SQL & "   %a% D0010 >= '" & strKIKAN1 & "'"
                MySQL_SQL = MySQL_SQL & "   %a% D0010 <= '" & strKIKAN2 & "'"
            End If
            ' D0015 = 9 selects exactly the rows the first query left out, so no daily row is
            ' counted in both parts.
            MySQL_SQL = MySQL_SQL & "   %a% D0015 = 9"
            MySQL_SQL = MySQL_SQL & "   %a% D0030 = 7"
            MySQL_SQL = MySQL_SQL & " GROUP BY D0010, D0015, D0020" _
                                  & ", D0100, D0105, D0110, D0115, D0120, D0125, D0130, D0135, D0150, D0180, D0185, D0190, D0195, D0220"
            MySQL_SQL = MySQL_SQL & " ORDER BY D0010, D0015, D0020"

            '処理の指示
            frm09OnRegiDB.ShowDialog()

            '実行結果取得
            If MySQL_REC(MySQL_CNT - 1) = MySQL_OK Then
                For iRow As Integer = 1 To MySQL_CNT - 2
                    strARY = Split(MySQL_REC(iRow), "<>")
                    ' Rows are appended after those of the first query at index intD_NIPO_CNT,
                    ' using the same field layout as above.
                    ReDim Preserve D_NIPO_TB(intD_NIPO_CNT)
                    D_NIPO_TB(intD_NIPO_CNT).D0010 = strARY(0)
                    D_NIPO_TB(intD_NIPO_CNT).D0015 = CInt(strARY(1))
                    D_NIPO_TB(intD_NIPO_CNT).D0020 = CInt(strARY(2))
                    D_NIPO_TB(intD_NIPO_CNT).D0090 = CInt(strARY(3))
                    If strARY(4) = "" Then
                        D_NIPO_TB(intD_NIPO_CNT).D0095 = 0
                    Else
                        D_NIPO_TB(intD_NIPO_CNT).D0095 = CInt(strARY(4))
                    End If
                    D_NIPO_TB(intD_NIPO_CNT).D0100 = strARY(5)
                    D_NIPO_TB(intD_NIPO_CNT).D0105 = strARY(6)
                    D_NIPO_TB(intD_NIPO_CNT).D0110 = strARY(7)
                    D_NIPO_TB(intD_NIPO_CNT).D0115 = strARY(8)
                    D_NIPO_TB(intD_NIPO_CNT).D0120 = strARY(9)
                    D_NIPO_TB(intD_NIPO_CNT).D0125 = strARY(10)
                    D_NIPO_TB(intD_NIPO_CNT).D0130 = strARY(11)
                    D_NIPO_TB(intD_NIPO_CNT).D0135 = strARY(12)
                    D_NIPO_TB(intD_NIPO_CNT).D0150 = strARY(13)
                    D_NIPO_TB(intD_NIPO_CNT).D0180 = strARY(14)
                    If strARY(15) = "" Then
                        D_NIPO_TB(intD_NIPO_CNT).D0185 = 0
                    Else
                        D_NIPO_TB(intD_NIPO_CNT).D0185 = CInt(strARY(15))
                    End If
                    D_NIPO_TB(intD_NIPO_CNT).D0190 = strARY(16)
                    If strARY(17) = "" Then
                        D_NIPO_TB(intD_NIPO_CNT).D0195 = 0
                    Else
                        D_NIPO_TB(intD_NIPO_CNT).D0195 = CInt(strARY(17))
                    End If
                    D_NIPO_TB(intD_NIPO_CNT).D0220 = strARY(18)

                    intD_NIPO_CNT = intD_NIPO_CNT + 1
                Next
            End If

            '支払金売掛金支払
            MySQL_SQL = ""
            ' The third query repeats the second one with D0030 = 8, so these rows follow the
            ' D0030 = 7 rows in D_NIPO_TB.
            MySQL_SQL = MySQL_SQL & "SELECT D0010, D0015, D0020"
            MySQL_SQL = MySQL_SQL & ", SUM(D0090) AS T0090"
            MySQL_SQL = MySQL_SQL & ", SUM(D0095) AS T0095"
            MySQL_SQL = MySQL_SQL & ", D0100, D0105, D0110, D0115, D0120, D0125, D0130, D0135, D0150, D0180, D0185, D0190, D0195, D0220"
            MySQL_SQL = MySQL_SQL & "  FROM D_NIPO"
            MySQL_SQL = MySQL_SQL & " WHERE chain  =  " & SYS_CHAIN_CODE
            If strTENPO <> "" Then
                MySQL_SQL = MySQL_SQL & "   %a% userid =  " & strTENPO
            End If
            If strKIKAN1 = strKIKAN2 Then
                MySQL_SQL = MySQL_SQL & "   %a% D0010 = '" & strKIKAN1 & "'"
            Else
                MySQL_SQL = MySQL_SQL & "   %a% D0010 >= '" & strKIKAN1 & "'"
                MySQL_SQL = MySQL_SQL & "   %a% D0010 <= '" & strKIKAN2 & "'"
            End If
            MySQL_SQL = MySQL_SQL & "   %a% D0015 = 9"
            MySQL_SQL = MySQL_SQL & "   %a% D0030 = 8"
            MySQL_SQL = MySQL_SQL & " GROUP BY D0010, D0015, D0020" _
                                  & ", D0100, D0105, D0110, D0115, D0120, D0125, D0130, D0135, D0150, D0180, D0185, D0190, D0195, D0220"
            MySQL_SQL = MySQL_SQL & " ORDER BY D0010, D0015, D0020"

            '処理の指示
            frm09OnRegiDB.ShowDialog()

            '実行結果取得
            If MySQL_REC(MySQL_CNT - 1) = MySQL_OK Then
                For iRow As Integer = 1 To MySQL_CNT - 2
                    strARY = Split(MySQL_REC(iRow), "<>")
                    ReDim Preserve D_NIPO_TB(intD_NIPO_CNT)
                    D_NIPO_TB(intD_NIPO_CNT).D0010 = strARY(0)
                    D_NIPO_TB(intD_NIPO_CNT).D0015 = CInt(strARY(1))
                    D_NIPO_TB(intD_NIPO_CNT).D0020 = CInt(strARY(2))
                    D_NIPO_TB(intD_NIPO_CNT).D0090 = CInt(strARY(3))
                    If strARY(4) = "" Then
                        D_NIPO_TB(intD_NIPO_CNT).D0095 = 0
                    Else
                        D_NIPO_TB(intD_NIPO_CNT).D0095 = CInt(strARY(4))
                    End If
                    D_NIPO_TB(intD_NIPO_CNT).D0100 = strARY(5)
                    D_NIPO_TB(intD_NIPO_CNT).D0105 = strARY(6)
                    D_NIPO_TB(intD_NIPO_CNT).D0110 = strARY(7)
                    D_NIPO_TB(intD_NIPO_CNT).D0115 = strARY(8)
                    D_NIPO_TB(intD_NIPO_CNT).D0120 = strARY(9)
                    D_NIPO_TB(intD_NIPO_CNT).D0125 = strARY(10)
                    D_NIPO_TB(intD_NIPO_CNT).D0130 = strARY(11)
                    D_NIPO_TB(intD_NIPO_CNT).D0135 = strARY(12)
                    D_NIPO_TB(intD_NIPO_CNT).D0150 = strARY(13)
                    D_NIPO_TB(intD_NIPO_CNT).D0180 = strARY(14)
                    If strARY(15) = "" Then
                        D_NIPO_TB(intD_NIPO_CNT).D0185 = 0
                    Else
                        D_NIPO_TB(intD_NIPO_CNT).D0185 = CInt(strARY(15))
                    End If
                    D_NIPO_TB(intD_NIPO_CNT).D0190 = strARY(16)
                    If strARY(17) = "" Then
                        D_NIPO_TB(intD_NIPO_CNT).D0195 = 0
                    Else
                        D_NIPO_TB(intD_NIPO_CNT).D0195 = CInt(strARY(17))
                    End If
                    D_NIPO_TB(intD_NIPO_CNT).D0220 = strARY(18)

                    intD_NIPO_CNT = intD_NIPO_CNT + 1
                Next
            End If

            ' D_NIPO_COUNT is set only here, after all three queries. Callers should loop by this
            ' count: if no query returned rows, D_NIPO_TB is never resized and may still hold
            ' entries from an earlier call.
            D_NIPO_COUNT = intD_NIPO_CNT

            '終了
            D_NIPO_SIWAKE_GETALL = True

        Catch ex As Exception
            ' An exception, such as CInt failing on a non-numeric field, leaves D_NIPO_TB partly
            ' rebuilt while D_NIPO_COUNT keeps its old value, and the function returns False.
            Call ERROR_MESSAGE("", "D_NIPO_SIWAKE_GETALL", ex.Message)
        End Try

    End Function

    '-------------------------------------------------------------------------------
    '　機能：基本設定マスタ　一括ダウンロード
    '　引数：
    '　戻値：True...成功、False...失敗
    '　備考：
    '-------------------------------------------------------------------------------
    Public Function SVR_SYSTEM_GETALL() As Boolean

        SVR_SYSTEM_GETALL = False

        Try

            Call TraceOut("基本設定マスタ　一括ダウンロード　開始", 0)

            '入力パラメータの設定
            MySQL_MODE = "select"
            ' This query filters on M_CHAIN.CHACODE, while the other loaders in this module use
            ' SYS_CHAIN_CODE.
            MySQL_SQL = "select * from M_SYSF where chain = " & M_CHAIN.CHACODE

            '処理の指示
            frm09OnRegiDB.ShowDialog()

            '実行結果取得
            If MySQL_REC(MySQL_CNT - 1) = MySQL_OK Then
                Dim strARY() As String
                Dim iRecno As Integer
                '各フィールドデータを取得
                For iRow As Integer = 1 To MySQL_CNT - 2
                    strARY = Split(MySQL_REC(iRow), "<>")
                    ' Field 1 is the record number, which is used directly as the index into
                    ' M_SYSF_TB. A value outside the array bounds throws and ends in the Catch.
                    iRecno = CInt(strARY(1))
                    ' The literal text "vbCrLf" stored in the parameter columns is turned back
                    ' into real carriage-return and line-feed pairs. All four parameters get the
                    ' same treatment.
                    M_SYSF_TB(iRecno).PARA1 = strARY(4).Replace("vbCrLf", vbCrLf)
                    M_SYSF_TB(iRecno).PARA2 = strARY(5).Replace("vbCrLf", vbCrLf)
                    M_SYSF_TB(iRecno).PARA3 = strARY(6).Replace("vbCrLf", vbCrLf)
                    M_SYSF_TB(iRecno).PARA4 = strARY(7).Replace("vbCrLf", vbCrLf)
                Next
            End If

            Call TraceOut("基本設定マスタ　一括ダウンロード　完了", 0)

            SVR_SYSTEM_GETALL = True

        Catch ex As Exception
            Call TraceOut("基本設定マスタ　一括ダウンロード　失敗", 0)
            ' The failure is both traced and reported, under the module label "mod92MYSQL" rather
            ' than this module's name.
            Call ERROR_MESSAGE("mod92MYSQL", "SVR_SYSTEM_GETALL", ex.Message)
        End Try

    End Function
    '-------------------------------------------------------------------------------
    '　機能：プリセットマスタ　一括ダウンロード
    '　引数：
    '　戻値：True...成功、False...失敗
    '　備考：
    '-------------------------------------------------------------------------------
    Public Function SVR_PRESET_GETALL() As Boolean
        SVR_PRESET_GETALL = False

        Try

            Call TraceOut("プリセットマスタ　一括ダウンロード　開始", 0)

            '入力パラメータの設定
            MySQL_MODE = "select"
            ' Ordering by D0010, D0020 and D0030 sets the load sequence. When two rows map to the
            ' same slot, the later row overwrites the earlier one.
            MySQL_SQL = "select * from M_PSET where chain = " & SYS_CHAIN_CODE & " order by D0010, D0020, D0030"

            '処理の指示
            frm09OnRegiDB.ShowDialog()
            '実行結果取得
            If MySQL_REC(MySQL_CNT - 1) = MySQL_OK Then
                '各フィールドデータを取得
                For iRow As Integer = 1 To MySQL_CNT - 2
                    Dim strARY() As String
                    strARY = Split(MySQL_REC(iRow), "<>")
                    ' The shared M_PSET record is reused as a staging area for each row. Field 0
                    ' is skipped, and TANKA is cleared before the record is filed so that no price
                    ' from the previous row carries over.
                    M_PSET.D0010 = strARY(1)
                    M_PSET.D0020 = strARY(2)
                    M_PSET.D0030 = strARY(3)
                    M_PSET.D0040 = strARY(4)
                    M_PSET.D0050 = strARY(5)
                    M_PSET.D0060 = strARY(6).Replace("vbCrLf", vbCrLf)
                    M_PSET.D0070 = strARY(7)
                    M_PSET.D0080 = strARY(8)
                    M_PSET.TANKA = 0

                    ' D0020 picks the target table: 1 to 12 go to the two-dimensional M_PSET_TB,
                    ' while 90, 91 and 92 each have their own array. Any other value is dropped.
                    ' D0030 is 1-based, so D0020 = 3 with D0030 = 15 lands in M_PSET_TB(2, 14).
                    Select Case M_PSET.D0020
                        Case 1 To 12
                            M_PSET_TB(M_PSET.D0020 - 1, M_PSET.D0030 - 1) = M_PSET
                        Case 90
                            M_PSET90_TB(M_PSET.D0030 - 1) = M_PSET
                        Case 91
                            M_PSET91_TB(M_PSET.D0030 - 1) = M_PSET
                        Case 92
                            M_PSET92_TB(M_PSET.D0030 - 1) = M_PSET
                    End Select
                Next

                ' After loading, the code walks a fixed 12 by 100 grid. For every entry whose
                ' D0040 is "1", it looks up the item code in D0050 and copies that item's D0050
                ' into TANKA. A failed lookup leaves TANKA at 0.
                For iCol As Integer = 0 To 11
                    For iRow As Integer = 0 To 99
                        If M_PSET_TB(iCol, iRow).D0040 = "1" Then
                            If M_ITEM_GET(M_PSET_TB(iCol, iRow).D0050) Then
                                M_PSET_TB(iCol, iRow).TANKA = M_ITEM.D0050
                            End If
                        End If
                    Next
                Next

            End If

            Call TraceOut("プリセットマスタ　一括ダウンロード　完了", 0)
            SVR_PRESET_GETALL = True

        Catch ex As Exception
            ' Only a trace line is written here and the function returns False, so no error
            ' message is shown to the user for this loader.
            Call TraceOut("プリセットマスタ　一括ダウンロード　失敗", 0)
        End Try
    End Function
    '-------------------------------------------------------------------------------
    '　機能：部門マスタ内容読込
    '　引数：strBUMON = 部門コード
    '　戻値：True...成功、False...失敗
    '-------------------------------------------------------------------------------
    Public Function M_BUMP_GET(ByVal strBUMON As Integer, ByVal strHOKEN As String) As Boolean
        M_BUMP_GET = False

        Try
            MySQL_MODE = "select"
            MySQL_SQL = ""
            ' Looks up one department row by chain, by the numeric code strBUMON (an Integer
            ' despite its prefix, so it is inserted unquoted) and by the quoted text key strHOKEN.
            MySQL_SQL = MySQL_SQL & "SELECT * FROM M_BUMP"
            MySQL_SQL = MySQL_SQL & " WHERE chain =  " & SYS_CHAIN_CODE
            MySQL_SQL = MySQL_SQL & "   %a% D0010 =  " & strBUMON
            MySQL_SQL = MySQL_SQL & "   %a% D0020 = '" & strHOKEN & "'"

            '処理の指示
            frm09OnRegiDB.ShowDialog()

            '実行結果取得
            If MySQL_REC(2) = MySQL_OK Then
                Dim strARY() As String = Split(MySQL_REC(1), "<>")
                ' Field 0 is skipped and fields 1 to 6 go into the shared M_BUMP record. When the
                ' lookup fails, M_BUMP keeps whatever values it held before.
                M_BUMP.D0010 = strARY(1)
                M_BUMP.D0020 = strARY(2)
                M_BUMP.D0110 = strARY(3)
                M_BUMP.D0120 = strARY(4)
                M_BUMP.D0130 = strARY(5)
                M_BUMP.D0140 = strARY(6)

                M_BUMP_GET = True
            End If

        Catch ex As Exception
            Call ERROR_MESSAGE("", "M_BUMP_GET", ex.Message)
        End Try
    End Function

End Module
