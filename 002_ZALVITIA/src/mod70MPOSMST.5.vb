Partial Module mod70MPOSMST
    '########################################################################################
    'M_ITEM 商品マスター (JOIN M_SIZE、M_COLOR)
    '########################################################################################
    Public Function M_ITEM_GET_JYOKEN(strKUBUN1 As String _
                                    , strKUBUN2 As String _
                                    , strBUMON As String _
                                    , strFROM As String _
                                    , strSYURYO As Boolean _
                                    , strBUNRUI1 As String _
                                    , strBUNRUI2 As String _
                                    , intJISSEKI As Integer _
                                    ) As Boolean
        ' The function reports failure by default; it returns True only after the new rows are in
        ' M_ITEM_TB and M_ITEM_CNT, so on any earlier exit both keep their previous contents.
        M_ITEM_GET_JYOKEN = False
        Dim I As Integer
        Dim strJOKEN As String
        Try
            ' The condition is built as fragments that each start with the %a% joiner, so the
            ' pieces chain the same way whether or not the end-date filter below is present. For
            ' example, strSYURYO False, strKUBUN2 "0", strKUBUN1 "0", strBUNRUI1 "3" and
            ' strBUNRUI2 "" give " %a% D0110 >= '<SYS_EDATE>' %a% D0075 = 3 ORDER BY D0010".
            strJOKEN = ""
            ' When strSYURYO is False, only rows whose D0110 text compares at or after SYS_EDATE
            ' are kept. When it is True, no date filter is added.
            If strSYURYO = False Then
                strJOKEN = " %a% D0110 >= '" & SYS_EDATE & "'"
            End If

            ' strKUBUN2 "0" picks a search by classification, by the D0120 prefix, or by code
            ' prefix. Any other value searches within the department strBUMON. A strKUBUN1 value
            ' that no Case names adds no condition.
            If strKUBUN2 = "0" Then
                Select Case strKUBUN1
                    Case "0"
                        If strBUNRUI1 = "" Then
                            strJOKEN = strJOKEN & " ORDER BY D0010"
                        Else
                            ' The classification values are written without quotes, so they must
                            ' be numeric text. strBUNRUI2 is applied only when strBUNRUI1 is
                            ' given.
                            strJOKEN = strJOKEN & " %a% D0075 = " & strBUNRUI1
                            If strBUNRUI2 = "" Then
                                strJOKEN = strJOKEN & " ORDER BY D0010"
                            Else
                                strJOKEN = strJOKEN & " %a% D0076 = " & strBUNRUI2 & " ORDER BY D0010"
                            End If
                        End If
                    Case "1"
                        ' The match uses the first 8 characters of D0120 from the record currently
                        ' held in M_ITEM, not a parameter. The caller must load M_ITEM first. This
                        ' branch and the next add no ORDER BY.
                        strJOKEN = strJOKEN & " %a% LEFT(D0120,8) = '" & M_ITEM_SQLSTR(Left(M_ITEM.D0120, 8)) & "'"
                    Case "2"
                        strJOKEN = strJOKEN & " %a% LEFT(D0010,1) = '2'"

                End Select
            Else
                Select Case strKUBUN1
                    Case "0"
                        ' strBUMON is inserted unquoted, so it must be numeric text.
                        strJOKEN = strJOKEN & " %a% D0070 = " & strBUMON & " ORDER BY D0010"
                    Case "1"
                        strJOKEN = strJOKEN & " %a% LEFT(D0120,8) = '" & M_ITEM_SQLSTR(Left(M_ITEM.D0120, 8)) & "' %a% D0070 = " & strBUMON

                End Select
            End If

            If M_ITEM_GETALL(strJOKEN) = False Then
                Exit Try
            End If

            ' ReDim with W_ITEM_CNT as the upper bound makes W_ITEM_CNT + 1 slots. The loop fills
            ' indexes 0 to W_ITEM_CNT - 1 and leaves the last slot at its default. With 0 rows,
            ' M_ITEM_TB has one empty slot and M_ITEM_CNT is 0.
            ReDim M_ITEM_TB(W_ITEM_CNT)
            For I = 0 To W_ITEM_CNT - 1
                M_ITEM_TB(I) = W_ITEM_TB(I)
            Next

            M_ITEM_CNT = W_ITEM_CNT
            M_ITEM_GET_JYOKEN = True

        Catch ex As Exception
            ERROR_MESSAGE("", "M_ITEM_GET_JYOKEN", ex.Message)
        End Try

    End Function

    '###############################################################################
    '商品マスタ新規追加
    '###############################################################################
    Public Function M_ITEM_INS() As Boolean

        M_ITEM_INS = False

        Try

            ' The database dialog reads MySQL_MODE and MySQL_SQL, so both must be set before
            ' ShowDialog is called.
            MySQL_MODE = "insert"

            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "INSERT INTO M_ITEM"
            MySQL_SQL = MySQL_SQL & "(chain"
            MySQL_SQL = MySQL_SQL & ",D0010"
            MySQL_SQL = MySQL_SQL & ",D0020"
            MySQL_SQL = MySQL_SQL & ",D0030"
            MySQL_SQL = MySQL_SQL & ",D0040"
            MySQL_SQL = MySQL_SQL & ",D0050"
            MySQL_SQL = MySQL_SQL & ",D0060"
            MySQL_SQL = MySQL_SQL & ",D0070"
            MySQL_SQL = MySQL_SQL & ",D0075"
            MySQL_SQL = MySQL_SQL & ",D0076"
            MySQL_SQL = MySQL_SQL & ",D0078"
            MySQL_SQL = MySQL_SQL & ",D0080"
            MySQL_SQL = MySQL_SQL & ",D0090"
            MySQL_SQL = MySQL_SQL & ",D0100"
            MySQL_SQL = MySQL_SQL & ",D0110"
            MySQL_SQL = MySQL_SQL & ",D0120"
            MySQL_SQL = MySQL_SQL & ",D0130"
            MySQL_SQL = MySQL_SQL & ",D0140"
            MySQL_SQL = MySQL_SQL & ",D0150"
            MySQL_SQL = MySQL_SQL & ",D0160"
            MySQL_SQL = MySQL_SQL & ",D0170"
            MySQL_SQL = MySQL_SQL & ",D0180"
            MySQL_SQL = MySQL_SQL & ",D0190"
            MySQL_SQL = MySQL_SQL & ",D0200"
            MySQL_SQL = MySQL_SQL & ",D0210"
            MySQL_SQL = MySQL_SQL & ",D0220"
            MySQL_SQL = MySQL_SQL & ",D0230"
            MySQL_SQL = MySQL_SQL & ",D0240"
            MySQL_SQL = MySQL_SQL & ",D0250"
            MySQL_SQL = MySQL_SQL & ",D0260"

            MySQL_SQL = MySQL_SQL & ")"
            MySQL_SQL = MySQL_SQL & " VALUES "
            ' The VALUES order must match the column list above it one for one. chain and the
            ' numeric fields (D0050 to D0078, D0240 to D0260) go in unquoted. Every text field is
            ' passed through M_ITEM_SQLSTR inside single quotes.
            MySQL_SQL = MySQL_SQL & "( " & SYS_CHAIN_CODE
            MySQL_SQL = MySQL_SQL & ",'" & M_ITEM_SQLSTR(M_ITEM.D0010) & "'"
            MySQL_SQL = MySQL_SQL & ",'" & M_ITEM_SQLSTR(M_ITEM.D0020) & "'"
            MySQL_SQL = MySQL_SQL & ",'" & M_ITEM_SQLSTR(M_ITEM.D0030) & "'"
            MySQL_SQL = MySQL_SQL & ",'" & M_ITEM_SQLSTR(M_ITEM.D0040) & "'"
            MySQL_SQL = MySQL_SQL & ", " & M_ITEM.D0050 & ""
            MySQL_SQL = MySQL_SQL & ", " & M_ITEM.D0060 & ""
            MySQL_SQL = MySQL_SQL & ", " & M_ITEM.D0070 & ""
            MySQL_SQL = MySQL_SQL & ", " & M_ITEM.D0075 & ""
            MySQL_SQL = MySQL_SQL & ", " & M_ITEM.D0076 & ""
            MySQL_SQL = MySQL_SQL & ", " & M_ITEM.D0078 & ""
            MySQL_SQL = MySQL_SQL & ",'" & M_ITEM_SQLSTR(M_ITEM.D0080) & "'"
            MySQL_SQL = MySQL_SQL & ",'" & M_ITEM_SQLSTR(M_ITEM.D0090) & "'"
            MySQL_SQL = MySQL_SQL & ",'" & M_ITEM_SQLSTR(M_ITEM.D0100) & "'"
            MySQL_SQL = MySQL_SQL & ",'" & M_ITEM_SQLSTR(M_ITEM.D0110) & "'"
            MySQL_SQL = MySQL_SQL & ",'" & M_ITEM_SQLSTR(M_ITEM.D0120) & "'"
            MySQL_SQL = MySQL_SQL & ",'" & M_ITEM_SQLSTR(M_ITEM.D0130) & "'"
            MySQL_SQL = MySQL_SQL & ",'" & M_ITEM_SQLSTR(M_ITEM.D0140) & "'"
            MySQL_SQL = MySQL_SQL & ",'" & M_ITEM_SQLSTR(M_ITEM.D0150) & "'"
            MySQL_SQL = MySQL_SQL & ",'" & M_ITEM_SQLSTR(M_ITEM.D0160) & "'"
            MySQL_SQL = MySQL_SQL & ",'" & M_ITEM_SQLSTR(M_ITEM.D0170) & "'"
            MySQL_SQL = MySQL_SQL & ",'" & M_ITEM_SQLSTR(M_ITEM.D0180) & "'"
            MySQL_SQL = MySQL_SQL & ",'" & M_ITEM_SQLSTR(M_ITEM.D0190) & "'"
            MySQL_SQL = MySQL_SQL & ",'" & M_ITEM_SQLSTR(M_ITEM.D0200) & "'"
            MySQL_SQL = MySQL_SQL & ",'" & M_ITEM_SQLSTR(M_ITEM.D0210) & "'"
            MySQL_SQL = MySQL_SQL & ",'" & M_ITEM_SQLSTR(M_ITEM.D0220) & "'"
            MySQL_SQL = MySQL_SQL & ",'" & M_ITEM_SQLSTR(M_ITEM.D0230) & "'"
            MySQL_SQL = MySQL_SQL & ", " & M_ITEM.D0240 & ""
            MySQL_SQL = MySQL_SQL & ", " & M_ITEM.D0250 & ""
            MySQL_SQL = MySQL_SQL & ", " & M_ITEM.D0260 & ""

            MySQL_SQL = MySQL_SQL & ")"

            ' The outcome is read back from MySQL_REC(0) after the dialog closes. Anything other
            ' than MySQL_OK leaves the function returning False.
            Call frm09OnRegiDB.ShowDialog()

            If MySQL_REC(0) = MySQL_OK Then
                M_ITEM_INS = True
            End If

        Catch ex As Exception
            Call ERROR_MESSAGE("", "M_ITEM_INS", ex.Message)
        End Try

    End Function
    '###############################################################################
    '商品マスタ更新
    '###############################################################################
    Public Function M_ITEM_UPD() As Boolean

        M_ITEM_UPD = False

        Try

            MySQL_MODE = "update"

            MySQL_SQL = ""
            ' D0010 is not in the SET list because it identifies the row together with chain.
            ' Every other column is overwritten from M_ITEM, so the caller must fill the whole
            ' record and not only the changed fields.
            MySQL_SQL = MySQL_SQL & "UPDATE M_ITEM"
            MySQL_SQL = MySQL_SQL & "   SET D0020 = '" & M_ITEM_SQLSTR(M_ITEM.D0020) & "'"
            MySQL_SQL = MySQL_SQL & "     , D0030 = '" & M_ITEM_SQLSTR(M_ITEM.D0030) & "'"
            MySQL_SQL = MySQL_SQL & "     , D0040 = '" & M_ITEM_SQLSTR(M_ITEM.D0040) & "'"
            MySQL_SQL = MySQL_SQL & "     , D0050 =  " & M_ITEM.D0050 & ""
            MySQL_SQL = MySQL_SQL & "     , D0060 =  " & M_ITEM.D0060 & ""
            MySQL_SQL = MySQL_SQL & "     , D0070 =  " & M_ITEM.D0070 & ""
            MySQL_SQL = MySQL_SQL & "     , D0075 =  " & M_ITEM.D0075 & ""
            MySQL_SQL = MySQL_SQL & "     , D0076 =  " & M_ITEM.D0076 & ""
            MySQL_SQL = MySQL_SQL & "     , D0078 =  " & M_ITEM.D0078 & ""
            MySQL_SQL = MySQL_SQL & "     , D0080 = '" & M_ITEM_SQLSTR(M_ITEM.D0080) & "'"
            MySQL_SQL = MySQL_SQL & "     , D0090 = '" & M_ITEM_SQLSTR(M_ITEM.D0090) & "'"
            MySQL_SQL = MySQL_SQL & "     , D0100 = '" & M_ITEM_SQLSTR(M_ITEM.D0100) & "'"
            MySQL_SQL = MySQL_SQL & "     , D0110 = '" & M_ITEM_SQLSTR(M_ITEM.D0110) & "'"
            MySQL_SQL = MySQL_SQL & "     , D0120 = '" & M_ITEM_SQLSTR(M_ITEM.D0120) & "'"
            MySQL_SQL = MySQL_SQL & "     , D0130 = '" & M_ITEM_SQLSTR(M_ITEM.D0130) & "'"
            MySQL_SQL = MySQL_SQL & "     , D0140 = '" & M_ITEM_SQLSTR(M_ITEM.D0140) & "'"
            MySQL_SQL = MySQL_SQL & "     , D0150 = '" & M_ITEM_SQLSTR(M_ITEM.D0150) & "'"
            MySQL_SQL = MySQL_SQL & "     , D0160 = '" & M_ITEM_SQLSTR(M_ITEM.D0160) & "'"
            MySQL_SQL = MySQL_SQL & "     , D0170 = '" & M_ITEM_SQLSTR(M_ITEM.D0170) & "'"
            MySQL_SQL = MySQL_SQL & "     , D0180 = '" & M_ITEM_SQLSTR(M_ITEM.D0180) & "'"
            MySQL_SQL = MySQL_SQL & "     , D0190 = '" & M_ITEM_SQLSTR(M_ITEM.D0190) & "'"
            MySQL_SQL = MySQL_SQL & "     , D0200 = '" & M_ITEM_SQLSTR(M_ITEM.D0200) & "'"
            MySQL_SQL = MySQL_SQL & "     , D0210 = '" & M_ITEM_SQLSTR(M_ITEM.D0210) & "'"
            MySQL_SQL = MySQL_SQL & "     , D0220 = '" & M_ITEM_SQLSTR(M_ITEM.D0220) & "'"
            MySQL_SQL = MySQL_SQL & "     , D0230 = '" & M_ITEM_SQLSTR(M_ITEM.D0230) & "'"
            MySQL_SQL = MySQL_SQL & "     , D0240 =  " & M_ITEM.D0240 & ""
            MySQL_SQL = MySQL_SQL & "     , D0250 =  " & M_ITEM.D0250 & ""
            MySQL_SQL = MySQL_SQL & "     , D0260 =  " & M_ITEM.D0260 & ""
            MySQL_SQL = MySQL_SQL & " WHERE chain =  " & SYS_CHAIN_CODE
            MySQL_SQL = MySQL_SQL & "   %a% D0010 = '" & M_ITEM_SQLSTR(M_ITEM.D0010) & "'"

            Call frm09OnRegiDB.ShowDialog()

            If MySQL_REC(0) = MySQL_OK Then
                M_ITEM_UPD = True
            End If

        Catch ex As Exception
            Call ERROR_MESSAGE("", "M_ITEM_UPD", ex.Message)
        End Try

    End Function
    '###############################################################################
    '商品マスタ削除
    '###############################################################################
    Public Function M_ITEM_DEL(Optional intBRUI As Integer = 0) As Boolean

        M_ITEM_DEL = False


        Try

            ' With intBRUI 0, the statement removes the one item whose D0010 matches M_ITEM.D0010.
            ' With any other value, it removes every item in the chain whose D0070 equals intBRUI.
            ' For example, intBRUI = 5 gives "DELETE FROM M_ITEM WHERE chain = <code> %a% D0070 =
            ' 5".
            MySQL_MODE = "delete"
            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "DELETE FROM M_ITEM"
            MySQL_SQL = MySQL_SQL & " WHERE chain =  " & SYS_CHAIN_CODE
            If intBRUI = 0 Then
                MySQL_SQL = MySQL_SQL & " %a% D0010 = '" & M_ITEM_SQLSTR(M_ITEM.D0010) & "'"
            Else
                MySQL_SQL = MySQL_SQL & " %a% D0070 =  " & intBRUI
            End If

            Call frm09OnRegiDB.ShowDialog()

            If MySQL_REC(0) = MySQL_OK Then
                M_ITEM_DEL = True
            End If

        Catch ex As Exception
            Call ERROR_MESSAGE("", "M_ITEM_DEL", ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Fills the SYOHIN record for one code from the item master and its department. It returns
    ''' False with SYOHIN_ERRMSG set when either lookup finds nothing.
    ''' </summary>
    Public Function SYOHIN_MST_GET(strJANCODE As String) As Boolean

        SYOHIN_MST_GET = False

        '初期化
        SYOHIN.JANCD = ""
        ' The fields are cleared before the lookup so a missing code leaves a blank record rather
        ' than the previous item. TAXRT is not in this list, so it keeps its earlier value when
        ' the function fails.
        SYOHIN.BUMON = ""
        SYOHIN.SNAME = ""
        SYOHIN.SKANA = ""
        SYOHIN.TAXKB = ""
        SYOHIN.FFLAG = ""
        SYOHIN.BAIKA = 0
        SYOHIN.GENKA = 0
        SYOHIN.TANKB = ""
        SYOHIN.KIKCD = 0
        SYOHIN.MIXNO = 0

        Try
            If M_ITEM_GET(strJANCODE) = False Then
                SYOHIN_ERRMSG = "商品コードが未登録です。"
                Exit Try
            End If

            ' These fields are set before the department lookup. If that lookup fails, SYOHIN
            ' still holds the item's data but has no tax fields.
            SYOHIN.JANCD = M_ITEM.D0010
            SYOHIN.BUMON = M_ITEM.D0070
            SYOHIN.SNAME = M_ITEM.D0020
            SYOHIN.SKANA = M_ITEM.D0040
            SYOHIN.BAIKA = M_ITEM.D0050
            SYOHIN.GENKA = M_ITEM.D0060
            SYOHIN.TANKB = "0"                                      '単価区分（00:通常）
            SYOHIN.KIKCD = 0
            SYOHIN.MIXNO = 0        '併売
            SYOHIN.FFLAG = M_ITEM.D0090             '0123456789

            If M_BUMN_GET(M_ITEM.D0070) = False Then
                SYOHIN_ERRMSG = "部門コードが未登録です。"
                Exit Try
            End If

            SYOHIN.TAXKB = M_BUMN.D0050             '課税区分
            ' If the department's D0060 starts with "1", that character replaces the first
            ' character of the item flag and the rest is kept. For example, "0000000000" becomes
            ' "1000000000". An empty flag becomes "1". Otherwise the item's own D0090 flag stands
            ' unchanged.
            If Mid(M_BUMN.D0060, 1, 1) = "1" Then   'PLU商品
                SYOHIN.FFLAG = Mid(M_BUMN.D0060, 1, 1) & Mid(SYOHIN.FFLAG, 2)
            End If
            SYOHIN.TAXRT = M_BUMN.D0070             '課税率

            SYOHIN_MST_GET = True

        Catch ex As Exception
            Call ERROR_MESSAGE("", "SYOHIN_MST_GET", ex.Message)
        End Try

    End Function
    '########################################################################################
    'M_RIYU 理由マスター
    '########################################################################################
    Public Function M_RIYU_GETALL(strKUBUN As String, Optional strHYOUJI As String = "") As Boolean
        M_RIYU_GETALL = False

        Dim I As Integer
        Dim J As Integer

        Try

            ' An empty strKUBUN drops the D0010 filter and returns every reason type. An empty
            ' strHYOUJI keeps only rows with D0040 = '0'. Any non-empty strHYOUJI includes all
            ' rows.
            MySQL_MODE = "select"

            MySQL_SQL = ""
            MySQL_SQL = "SELECT * FROM M_RIYU"
            MySQL_SQL = MySQL_SQL & " WHERE chain = " & SYS_CHAIN_CODE
            If strKUBUN <> "" Then
                MySQL_SQL = MySQL_SQL & "   %a% D0010 = '" & M_ITEM_SQLSTR(strKUBUN) & "'"
            End If

            If strHYOUJI = "" Then
                MySQL_SQL = MySQL_SQL & "   %a% D0040 = '0'"
            End If

            ' Type "1" is ordered by D0060 and then by code. Every other type, including the
            ' unfiltered case, is ordered by D0010 and then D0020.
            If strKUBUN = "1" Then
                MySQL_SQL = MySQL_SQL & " ORDER BY D0060, D0020"
            Else
                MySQL_SQL = MySQL_SQL & " ORDER BY D0010, D0020"
            End If

            Call frm09OnRegiDB.ShowDialog()

            J = 0
            ' The result array holds a status in its last element and data rows in elements 1 to
            ' MySQL_CNT - 2. Element 0 and the last element are never parsed as rows. If MySQL_CNT
            ' is 0, this index is -1 and the exception is caught, so the function returns False.
            If MySQL_REC(MySQL_CNT - 1) = MySQL_OK Then

                For I = 1 To MySQL_CNT - 2

                    Dim SP() As String
                    ' Each row is split on "<>". SP(0) is skipped, and SP(1) to SP(13) map in
                    ' order to D0010 to D0130, so a row with fewer than 14 parts throws.
                    SP = Split(MySQL_REC(I), "<>")

                    ' The table grows by one slot per row. Slots beyond J that remain from an
                    ' earlier, larger load are not cleared, so callers must rely on M_RIYU_CNT and
                    ' not on the array length.
                    ReDim Preserve M_RIYU_TB(J)

                    M_RIYU_TB(J).D0010 = SP(1)
                    M_RIYU_TB(J).D0020 = SP(2)
                    M_RIYU_TB(J).D0030 = SP(3)
                    M_RIYU_TB(J).D0040 = SP(4)
                    M_RIYU_TB(J).D0050 = SP(5)
                    M_RIYU_TB(J).D0060 = SP(6)
                    M_RIYU_TB(J).D0070 = SP(7)
                    M_RIYU_TB(J).D0080 = SP(8)
                    M_RIYU_TB(J).D0090 = SP(9)
                    M_RIYU_TB(J).D0100 = SP(10)
                    M_RIYU_TB(J).D0110 = SP(11)
                    M_RIYU_TB(J).D0120 = SP(12)
                    M_RIYU_TB(J).D0130 = SP(13)

                    J = J + 1

                Next I

            End If

            ' When the status is not MySQL_OK, the count becomes 0 but the function still returns
            ' True.
            M_RIYU_CNT = J

            M_RIYU_GETALL = True

        Catch ex As Exception
            Call ERROR_MESSAGE("", "M_RIYU_GETALL", ex.Message)
        End Try

    End Function
    '########################################################################################
    'M_RIYU 理由マスター
    '########################################################################################
    Public Function M_RIYU_GET(strRKUBN As String, strRCODE As Integer) As Boolean
        M_RIYU_GET = False

        Try

            MySQL_MODE = "select"

            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "SELECT * FROM M_RIYU"
            MySQL_SQL = MySQL_SQL & " WHERE chain = " & SYS_CHAIN_CODE
            MySQL_SQL = MySQL_SQL & "   %a% D0010 = '" & M_ITEM_SQLSTR(strRKUBN) & "'"
            ' The code is an Integer and goes in unquoted. The kind goes through M_ITEM_SQLSTR in
            ' quotes.
            MySQL_SQL = MySQL_SQL & "   %a% D0020 =  " & strRCODE

            Call frm09OnRegiDB.ShowDialog()


            ' A count of 3 means exactly one data row, in element 1, between element 0 and the
            ' status element. Zero or several matches return False and leave M_RIYU as it was. The
            ' status element itself is not checked here.
            If MySQL_CNT = 3 Then
                Dim SP() As String
                SP = Split(MySQL_REC(1), "<>")

                M_RIYU.D0010 = SP(1)
                M_RIYU.D0020 = SP(2)
                M_RIYU.D0030 = SP(3)
                M_RIYU.D0040 = SP(4)
                M_RIYU.D0050 = SP(5)
                M_RIYU.D0060 = SP(6)
                M_RIYU.D0070 = SP(7)
                M_RIYU.D0080 = SP(8)
                M_RIYU.D0090 = SP(9)
                M_RIYU.D0100 = SP(10)
                M_RIYU.D0110 = SP(11)
                M_RIYU.D0120 = SP(12)
                M_RIYU.D0130 = SP(13)

                M_RIYU_GET = True

            End If

        Catch ex As Exception
            Call ERROR_MESSAGE("", "M_RIYU_GET", ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Prepares a value for a single-quoted SQL literal. Nothing becomes an empty string, and
    ''' backslashes and single quotes are doubled, so a\b'c becomes a\\b''c. This stops MySQL from
    ''' reading a backslash as an escape or a quote as the end of the literal.
    ''' </summary>
    Private Function M_ITEM_SQLSTR(strValue As String) As String
        If strValue Is Nothing Then
            Return ""
        End If
        Return strValue.Replace("\", "\\").Replace("'", "''")
    End Function


End Module
