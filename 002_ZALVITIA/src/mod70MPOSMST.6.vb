Partial Module mod70MPOSMST

    '履歴マスタ（M_RIYU）
    Public Function M_RIYU_INS() As Boolean
        M_RIYU_INS = False
        Try
            ' Every routine here reaches the database the same way. It puts the operation kind in
            ' MySQL_MODE and the statement text in MySQL_SQL, both shared module state, then opens
            ' frm09OnRegiDB modally. MySQL_REC and MySQL_CNT are read only after that dialog
            ' closes, so both values must be set before ShowDialog is called.
            MySQL_MODE = "insert"
            MySQL_SQL = ""
            MySQL_SQL += "INSERT INTO M_RIYU"
            MySQL_SQL += "(chain"                   'チェーン
            MySQL_SQL += ",D0010"
            MySQL_SQL += ",D0020"
            MySQL_SQL += ",D0030"
            MySQL_SQL += ",D0040"
            MySQL_SQL += ",D0050"
            MySQL_SQL += ",D0060"                   '作業者
            MySQL_SQL += ",D0110"
            MySQL_SQL += ",D0120"
            MySQL_SQL += ",D0130"
            MySQL_SQL += ")"
            MySQL_SQL += " VALUES "
            ' Values follow the column list one for one. chain comes from SYS_CHAIN_CODE rather
            ' than from the record. D0020 and D0120 are written as bare numeric literals; the rest
            ' are quoted. Columns D0070 to D0100 are not in the insert, so this statement writes
            ' nothing to them.
            MySQL_SQL += "( " & SYS_CHAIN_CODE
            MySQL_SQL += ",'" & SQL_ESC(M_RIYU.D0010) & "'"
            MySQL_SQL += ", " & M_RIYU.D0020
            MySQL_SQL += ",'" & SQL_ESC(M_RIYU.D0030) & "'"
            MySQL_SQL += ",'" & SQL_ESC(M_RIYU.D0040) & "'"
            MySQL_SQL += ",'" & SQL_ESC(M_RIYU.D0050) & "'"
            MySQL_SQL += ",'" & SQL_ESC(M_RIYU.D0060) & "'"  '作業者
            MySQL_SQL += ",'" & M_RIYU.D0110 & "'"
            MySQL_SQL += ", " & M_RIYU.D0120
            MySQL_SQL += ",'" & M_RIYU.D0130 & "'"
            MySQL_SQL += ")"
            frm09OnRegiDB.ShowDialog() 'データベース登録画面
            ' For insert, update and delete, the status is read from the first element of
            ' MySQL_REC and compared with MySQL_OK; any other value leaves the result False.
            If MySQL_REC(0) = MySQL_OK Then
                M_RIYU_INS = True
            End If
        Catch ex As Exception
            ' The function was set to False first, so an exception is reported through
            ' ERROR_MESSAGE with this routine's name and the caller gets False.
            ERROR_MESSAGE("", "M_RIYU_INS", ex.Message)
        End Try
    End Function
    Public Function M_RIYU_UPD() As Boolean
        M_RIYU_UPD = False
        Try
            ' Rewrites every non-key column from D0030 through D0130 out of the M_RIYU record. The
            ' key columns appear only in the WHERE clause, so this statement cannot change them.
            MySQL_MODE = "update"
            MySQL_SQL = ""
            MySQL_SQL += "UPDATE M_RIYU"
            MySQL_SQL += "   SET D0030 = '" & SQL_ESC(M_RIYU.D0030) & "'"
            MySQL_SQL += "   ,   D0040 = '" & SQL_ESC(M_RIYU.D0040) & "'"
            MySQL_SQL += "   ,   D0050 = '" & SQL_ESC(M_RIYU.D0050) & "'"
            MySQL_SQL += "   ,   D0060 = '" & SQL_ESC(M_RIYU.D0060) & "'"
            MySQL_SQL += "   ,   D0070 = '" & SQL_ESC(M_RIYU.D0070) & "'"
            MySQL_SQL += "   ,   D0080 = '" & SQL_ESC(M_RIYU.D0080) & "'"
            MySQL_SQL += "   ,   D0090 = '" & SQL_ESC(M_RIYU.D0090) & "'"
            MySQL_SQL += "   ,   D0100 = '" & SQL_ESC(M_RIYU.D0100) & "'"
            MySQL_SQL += "   ,   D0110 = '" & M_RIYU.D0110 & "'"
            MySQL_SQL += "   ,   D0120 =  " & M_RIYU.D0120
            MySQL_SQL += "   ,   D0130 = '" & M_RIYU.D0130 & "'"
            ' The row is picked by the same three values the insert writes: SYS_CHAIN_CODE, D0010
            ' as a quoted string and D0020 as a number, joined with %a%.
            MySQL_SQL += " WHERE chain =  " & SYS_CHAIN_CODE
            MySQL_SQL += "   %a% D0010 = '" & M_RIYU.D0010 & "'"
            MySQL_SQL += "   %a% D0020 =  " & M_RIYU.D0020
            frm09OnRegiDB.ShowDialog() 'データベース登録画面
            If MySQL_REC(0) = MySQL_OK Then
                M_RIYU_UPD = True
            End If
        Catch ex As Exception
            ERROR_MESSAGE("", "M_RIYU_UPD", ex.Message)
        End Try
    End Function
    Public Function M_RIYU_UP2() As Boolean
        M_RIYU_UP2 = False
        Try
            ' Uses the same key as M_RIYU_UPD but sets only D0070 through D0130, so the stored
            ' D0030 to D0060 values are left as they are.
            MySQL_MODE = "update"
            MySQL_SQL = ""
            MySQL_SQL += "UPDATE M_RIYU"
            MySQL_SQL += "   SET D0070 = '" & SQL_ESC(M_RIYU.D0070) & "'"
            MySQL_SQL += "   ,   D0080 = '" & SQL_ESC(M_RIYU.D0080) & "'"
            MySQL_SQL += "   ,   D0090 = '" & SQL_ESC(M_RIYU.D0090) & "'"
            MySQL_SQL += "   ,   D0100 = '" & SQL_ESC(M_RIYU.D0100) & "'"
            MySQL_SQL += "   ,   D0110 = '" & M_RIYU.D0110 & "'"
            MySQL_SQL += "   ,   D0120 =  " & M_RIYU.D0120
            MySQL_SQL += "   ,   D0130 = '" & M_RIYU.D0130 & "'"
            MySQL_SQL += " WHERE chain =  " & SYS_CHAIN_CODE
            MySQL_SQL += "   %a% D0010 = '" & M_RIYU.D0010 & "'"
            MySQL_SQL += "   %a% D0020 =  " & M_RIYU.D0020
            frm09OnRegiDB.ShowDialog() 'データベース登録画面
            If MySQL_REC(0) = MySQL_OK Then
                M_RIYU_UP2 = True
            End If
        Catch ex As Exception
            ERROR_MESSAGE("", "M_RIYU_UP2", ex.Message)
        End Try
    End Function
    Public Function M_RIYU_DEL() As Boolean
        M_RIYU_DEL = False
        Try
            ' Deletes by the same three-part key used by both updates. The result depends only on
            ' the status element, not on how many rows matched.
            MySQL_MODE = "delete"
            MySQL_SQL = ""
            MySQL_SQL += "DELETE FROM M_RIYU"
            MySQL_SQL += " WHERE chain =  " & SYS_CHAIN_CODE
            MySQL_SQL += "   %a% D0010 = '" & M_RIYU.D0010 & "'"
            MySQL_SQL += "   %a% D0020 =  " & M_RIYU.D0020
            frm09OnRegiDB.ShowDialog() 'データベース登録画面
            If MySQL_REC(0) = MySQL_OK Then
                M_RIYU_DEL = True
            End If
        Catch ex As Exception
            ERROR_MESSAGE("", "M_RIYU_DEL", ex.Message)
        End Try
    End Function

    'エラーマスタ（M_RTEK）
    Public Function M_RTEK_GETALL(strRKUBN As String, strRCODE As Integer) As Boolean
    End Function
    Public Function M_RTEK_UPD() As Boolean
    End Function
    Public Function M_RTEK_DEL() As Boolean
    End Function

    '担当者マスタ（M_TANT）
    Public Function M_TANT_GETALL() As Boolean
        M_TANT_GETALL = False
        Try
            Dim intRECCNT As Integer
            Dim RECDATA() As String
            ' Loads every M_TANT row for the current chain into M_TANT_TB and sets M_TANT_CNT to
            ' the number of rows loaded.
            MySQL_MODE = "select"
            MySQL_SQL = ""
            MySQL_SQL += "SELECT * FROM M_TANT"
            MySQL_SQL += " WHERE chain =  " & SYS_CHAIN_CODE
            frm09OnRegiDB.ShowDialog() 'データベース登録画面
            intRECCNT = 0
            ' For a select, the status is the last element of MySQL_REC and the data rows lie
            ' between index 1 and MySQL_CNT - 2. For example, MySQL_CNT = 5 gives rows 1, 2 and 3,
            ' so three records.
            If MySQL_REC(MySQL_CNT - 1) = MySQL_OK Then
                For jj As Integer = 1 To MySQL_CNT - 2
                    ' Each row is one string whose fields are split on "<>". Element 0 is never
                    ' read; D0010 through D0090 come from elements 1 through 10 in order, and
                    ' D0010 goes through CInt, so a non-numeric value there raises an exception.
                    RECDATA = Split(MySQL_REC(jj), "<>")
                    ' The array grows by one slot per row, so after the loop its upper bound is
                    ' intRECCNT - 1.
                    ReDim Preserve M_TANT_TB(intRECCNT)
                    M_TANT_TB(intRECCNT).D0010 = CInt(RECDATA(1))
                    M_TANT_TB(intRECCNT).D0020 = RECDATA(2)
                    M_TANT_TB(intRECCNT).D0025 = RECDATA(3)
                    M_TANT_TB(intRECCNT).D0030 = RECDATA(4)
                    M_TANT_TB(intRECCNT).D0040 = RECDATA(5)
                    M_TANT_TB(intRECCNT).D0050 = RECDATA(6)
                    M_TANT_TB(intRECCNT).D0060 = RECDATA(7)
                    M_TANT_TB(intRECCNT).D0070 = RECDATA(8)
                    M_TANT_TB(intRECCNT).D0080 = RECDATA(9)
                    M_TANT_TB(intRECCNT).D0090 = RECDATA(10)
                    intRECCNT += 1
                Next
            End If
            ' When no row is loaded, M_TANT_TB is left as it was, which may include rows from an
            ' earlier call. Only M_TANT_CNT tells how many entries are current.
            M_TANT_CNT = intRECCNT
            ' True is returned whenever no exception occurs, even when the status check failed and
            ' the count is zero.
            M_TANT_GETALL = True
        Catch ex As Exception
            ERROR_MESSAGE("", "M_TANT_GETALL", ex.Message)
        End Try
    End Function
    Public Function M_TANT_GET(intTANTO As Integer) As Boolean
        M_TANT_GET = False
        Try
            Dim RECDATA() As String
            MySQL_MODE = "select"
            MySQL_SQL = ""
            MySQL_SQL += "SELECT * FROM M_TANT"
            MySQL_SQL += " WHERE chain =  " & SYS_CHAIN_CODE
            MySQL_SQL += "   %a% D0010 =  " & intTANTO
            frm09OnRegiDB.ShowDialog() 'データベース登録画面
            ' Treats exactly three elements as one found record: row data at index 1 and status at
            ' index 2. This branch reads the record without comparing the status with MySQL_OK.
            ' Any other count returns False and leaves M_TANT unchanged.
            If MySQL_CNT = 3 Then
                RECDATA = Split(MySQL_REC(1), "<>")
                M_TANT.D0010 = CInt(RECDATA(1))
                M_TANT.D0020 = RECDATA(2)
                M_TANT.D0025 = RECDATA(3)
                M_TANT.D0030 = RECDATA(4)
                M_TANT.D0040 = RECDATA(5)
                M_TANT.D0050 = RECDATA(6)
                M_TANT.D0060 = RECDATA(7)
                M_TANT.D0070 = RECDATA(8)
                M_TANT.D0080 = RECDATA(9)
                ' Only D0010 through D0080 are copied here, so M_TANT.D0090 keeps whatever value
                ' it held before the call.
                M_TANT_GET = True
            End If
        Catch ex As Exception
            ERROR_MESSAGE("", "M_TANT_GET", ex.Message)
        End Try
    End Function
    Public Function TANTO_KENGEN(strKUBUN As String) As String

        ' Maps the codes "1" to "8" onto two M_SYSF_TB entries: "1" to "4" take PARA1 to PARA4 of
        ' entry 125, and "5" to "8" take PARA1 to PARA4 of entry 126. For example, "6" returns
        ' M_SYSF_TB(126).PARA2.
        Select Case strKUBUN
            Case "1"
                TANTO_KENGEN = M_SYSF_TB(125).PARA1
            Case "2"
                TANTO_KENGEN = M_SYSF_TB(125).PARA2
            Case "3"
                TANTO_KENGEN = M_SYSF_TB(125).PARA3
            Case "4"
                TANTO_KENGEN = M_SYSF_TB(125).PARA4
            Case "5"
                TANTO_KENGEN = M_SYSF_TB(126).PARA1
            Case "6"
                TANTO_KENGEN = M_SYSF_TB(126).PARA2
            Case "7"
                TANTO_KENGEN = M_SYSF_TB(126).PARA3
            Case "8"
                TANTO_KENGEN = M_SYSF_TB(126).PARA4
            Case Else
                ' Any other input, including an empty string, returns a run of twenty "0"
                ' characters.
                TANTO_KENGEN = "00000000000000000000"
        End Select
    End Function
    Public Function M_TANT_GETBAR(strBARCODE As String) As Boolean
        M_TANT_GETBAR = False
        Try
            Dim RECDATA() As String
            '担当者マスタ
            If Mid(strBARCODE, 1, 2) = M_SYSF_TB(132).PARA2 Then '担当者
                MySQL_MODE = "select"
                MySQL_SQL = ""
                MySQL_SQL += "SELECT * FROM M_TANT"
                MySQL_SQL += " WHERE chain =  " & SYS_CHAIN_CODE
                ' The whole barcode, prefix included, is escaped and compared with D0010 as a
                ' quoted value.
                MySQL_SQL += "   %a% D0010 = '" & SQL_ESC(strBARCODE) & "'"
                frm09OnRegiDB.ShowDialog() 'データベース登録画面
                If MySQL_CNT = 3 Then
                    RECDATA = Split(MySQL_REC(1), "<>")
                    M_TANT.D0010 = CInt(RECDATA(1))
                    M_TANT.D0020 = RECDATA(2)
                    M_TANT.D0025 = RECDATA(3)
                    M_TANT.D0030 = RECDATA(4)
                    M_TANT.D0040 = RECDATA(5)
                    M_TANT.D0050 = RECDATA(6)
                    M_TANT.D0060 = RECDATA(7)
                    M_TANT.D0070 = RECDATA(8)
                    M_TANT.D0080 = RECDATA(9)
                    M_TANT_GETBAR = True
                    ' On a match this leaves at once with True; every other path falls through and
                    ' returns False.
                    Exit Function
                End If
            End If
        Catch ex As Exception
            ERROR_MESSAGE("", "M_TANT_GETBAR", ex.Message)
        End Try
    End Function
    Public Function M_TANT_INS() As Boolean
        M_TANT_INS = False
        Try
            MySQL_MODE = "insert"
            MySQL_SQL = ""
            MySQL_SQL += "INSERT INTO M_TANT"
            MySQL_SQL += "(chain"                   'チェーン
            MySQL_SQL += ",D0010"
            MySQL_SQL += ",D0020"
            MySQL_SQL += ",D0025"
            MySQL_SQL += ",D0030"
            MySQL_SQL += ",D0040"
            MySQL_SQL += ",D0050"
            MySQL_SQL += ",D0060"
            MySQL_SQL += ",D0070"
            MySQL_SQL += ",D0080"
            MySQL_SQL += ",D0090"
            MySQL_SQL += ")"
            MySQL_SQL += " VALUES "
            MySQL_SQL += "( " & SYS_CHAIN_CODE
            ' D0010 is inserted unquoted as a number; every other column is escaped with SQL_ESC
            ' and quoted.
            MySQL_SQL += ", " & M_TANT.D0010
            MySQL_SQL += ",'" & SQL_ESC(M_TANT.D0020) & "'"
            MySQL_SQL += ",'" & SQL_ESC(M_TANT.D0025) & "'"
            MySQL_SQL += ",'" & SQL_ESC(M_TANT.D0030) & "'"
            MySQL_SQL += ",'" & SQL_ESC(M_TANT.D0040) & "'"
            MySQL_SQL += ",'" & SQL_ESC(M_TANT.D0050) & "'"
            MySQL_SQL += ",'" & SQL_ESC(M_TANT.D0060) & "'"
            MySQL_SQL += ",'" & SQL_ESC(M_TANT.D0070) & "'"
            MySQL_SQL += ",'" & SQL_ESC(M_TANT.D0080) & "'"
            MySQL_SQL += ",'" & SQL_ESC(M_TANT.D0090) & "'"
            MySQL_SQL += ")"
            frm09OnRegiDB.ShowDialog() 'データベース登録画面
            If MySQL_REC(0) = MySQL_OK Then
                M_TANT_INS = True
            End If
        Catch ex As Exception
            ERROR_MESSAGE("", "M_TANT_INS", ex.Message)
        End Try
    End Function
    Public Function M_TANT_UPD() As Boolean
        M_TANT_UPD = False
        Try
            MySQL_MODE = "update"
            MySQL_SQL = ""
            MySQL_SQL += "UPDATE M_TANT"
            MySQL_SQL += "   SET D0020 = '" & SQL_ESC(M_TANT.D0020) & "'"                      '制御項目
            MySQL_SQL += "     , D0025 = '" & SQL_ESC(M_TANT.D0025) & "'"                      '制御項目
            MySQL_SQL += "     , D0030 = '" & SQL_ESC(M_TANT.D0030) & "'"                      '制御項目
            MySQL_SQL += "     , D0040 = '" & SQL_ESC(M_TANT.D0040) & "'"                      '制御項目
            MySQL_SQL += "     , D0050 = '" & SQL_ESC(M_TANT.D0050) & "'"                      '制御項目
            MySQL_SQL += "     , D0060 = '" & SQL_ESC(M_TANT.D0060) & "'"                      '制御項目
            MySQL_SQL += "     , D0070 = '" & SQL_ESC(M_TANT.D0070) & "'"                      '制御項目
            MySQL_SQL += "     , D0080 = '" & SQL_ESC(M_TANT.D0080) & "'"                      '制御項目
            MySQL_SQL += "     , D0090 = '" & SQL_ESC(M_TANT.D0090) & "'"                      '制御項目
            MySQL_SQL += " WHERE chain =  " & SYS_CHAIN_CODE
            ' D0010 is only the row selector here, so an employee number cannot be changed through
            ' this update.
            MySQL_SQL += "   %a% D0010 =  " & M_TANT.D0010                          '制御項目
            frm09OnRegiDB.ShowDialog() 'データベース登録画面
            If MySQL_REC(0) = MySQL_OK Then
                M_TANT_UPD = True
            End If
        Catch ex As Exception
            ERROR_MESSAGE("", "M_TANT_UPD", ex.Message)
        End Try
    End Function
    Public Function M_TANT_DEL(lngTANTO As String) As Boolean
        M_TANT_DEL = False
        Try
            MySQL_MODE = "delete"
            MySQL_SQL = ""
            MySQL_SQL += "DELETE FROM M_TANT"
            MySQL_SQL += " WHERE chain =  " & SYS_CHAIN_CODE
            ' The string parameter is concatenated into the SQL without quotes or SQL_ESC, so its
            ' text becomes part of the statement.
            MySQL_SQL += "   %a% D0010 =  " & lngTANTO
            frm09OnRegiDB.ShowDialog() 'データベース登録画面
            If MySQL_REC(0) = MySQL_OK Then
                M_TANT_DEL = True
            End If
        Catch ex As Exception
            ERROR_MESSAGE("", "M_TANT_DEL", ex.Message)
        End Try
    End Function

    'メッセージマスタ（M_CMSG）
    Public Function M_CMSG_GETALL(Optional strKUBUN As String = "") As Boolean
    End Function
    Public Function M_CMSG_GET(strRKUBN As String, strRCODE As Integer) As Boolean
    End Function
    Public Function M_CMSG_INS() As Boolean
    End Function
    Public Function M_CMSG_UPD() As Boolean
    End Function
    Public Function M_CMSG_DEL() As Boolean
    End Function

End Module
