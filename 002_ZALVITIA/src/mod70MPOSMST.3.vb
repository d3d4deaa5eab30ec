' Builds SQL text for the M_BUMN, M_BSKB, M_BRUI and M_BRU2 tables and passes it to frm09OnRegiDB
' through the shared MySQL_MODE and MySQL_SQL variables. It then reads the outcome from the shared
' MySQL_REC array once ShowDialog returns. Write functions take their values from the module-level
' records M_BUMN, M_BSKB and M_BRUI, and read functions fill those records or the *_TB arrays with
' their *_CNT counters. Every statement carries SYS_CHAIN_CODE, either as a WHERE condition or as
' the inserted chain column. Exceptions are reported through ERROR_MESSAGE with the function's
' name, and the function's result stays False.
Partial Module mod70MPOSMST

    ''' <summary>
    ''' Escapes a value for use between single quotes by doubling each backslash and each single
    ''' quote, so a'b\c becomes a''b\\c. Numeric columns elsewhere in this module are appended
    ''' without it.
    ''' </summary>
    Private Function SqlTextLiteral(value As String) As String
        Return Replace(Replace(value, "\", "\\"), "'", "''")
    End Function

    Function M_BUMN_UPD() As Boolean

        ' The result starts as False and stays False unless the dialog reports MySQL_OK, so an
        ' exception anywhere below also yields False.
        M_BUMN_UPD = False

        Try

            ' The mode and SQL are handed over in shared variables that frm09OnRegiDB reads while
            ' it is shown, so both must be set before ShowDialog is called.
            MySQL_MODE = "update"
            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "UPDATE M_BUMN"
            ' D0020, D0070 through D0100, D0150 and D0160 are appended through implicit string
            ' conversion with no quotes, while the text columns go through SqlTextLiteral.
            MySQL_SQL = MySQL_SQL & "   SET D0020 =  " & M_BUMN.D0020
            MySQL_SQL = MySQL_SQL & "     , D0030 = '" & SqlTextLiteral(M_BUMN.D0030) & "'"
            MySQL_SQL = MySQL_SQL & "     , D0035 = '" & SqlTextLiteral(M_BUMN.D0035) & "'"
            MySQL_SQL = MySQL_SQL & "     , D0040 = '" & SqlTextLiteral(M_BUMN.D0040) & "'"
            MySQL_SQL = MySQL_SQL & "     , D0050 = '" & SqlTextLiteral(M_BUMN.D0050) & "'"
            MySQL_SQL = MySQL_SQL & "     , D0060 = '" & SqlTextLiteral(M_BUMN.D0060) & "'"
            MySQL_SQL = MySQL_SQL & "     , D0070 =  " & M_BUMN.D0070
            MySQL_SQL = MySQL_SQL & "     , D0080 =  " & M_BUMN.D0080
            MySQL_SQL = MySQL_SQL & "     , D0090 =  " & M_BUMN.D0090
            MySQL_SQL = MySQL_SQL & "     , D0100 =  " & M_BUMN.D0100
            MySQL_SQL = MySQL_SQL & "     , D0150 =  " & M_BUMN.D0150
            MySQL_SQL = MySQL_SQL & "     , D0160 =  " & M_BUMN.D0160
            ' The target row is chosen by the chain code plus the D0010 of the M_BUMN record, and
            ' the two conditions are joined by the %a% token exactly as written here.
            MySQL_SQL = MySQL_SQL & " WHERE chain =  " & SYS_CHAIN_CODE
            MySQL_SQL = MySQL_SQL & "   %a% D0010 =  " & M_BUMN.D0010
            ' ShowDialog blocks until the form closes, so MySQL_REC is read only after the
            ' statement has been handled.
            frm09OnRegiDB.ShowDialog()

            ' For update, insert and delete calls, the status is taken from slot 0 of MySQL_REC.
            If MySQL_REC(0) = MySQL_OK Then
                M_BUMN_UPD = True
            End If

        Catch ex As Exception
            ERROR_MESSAGE("", "M_BUMN_UPD", ex.Message)
        End Try

    End Function
    Function M_BUMN_UPD2() As Boolean

        ' Updates only the text columns D0110 through D0140 of the same M_BUMN row, keyed as in
        ' M_BUMN_UPD, and leaves every other column untouched.
        M_BUMN_UPD2 = False

        Try

            MySQL_MODE = "update"
            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "UPDATE M_BUMN"
            MySQL_SQL = MySQL_SQL & "   SET D0110 = '" & SqlTextLiteral(M_BUMN.D0110) & "'"
            MySQL_SQL = MySQL_SQL & "     , D0120 = '" & SqlTextLiteral(M_BUMN.D0120) & "'"
            MySQL_SQL = MySQL_SQL & "     , D0130 = '" & SqlTextLiteral(M_BUMN.D0130) & "'"
            MySQL_SQL = MySQL_SQL & "     , D0140 = '" & SqlTextLiteral(M_BUMN.D0140) & "'"
            MySQL_SQL = MySQL_SQL & " WHERE chain =  " & SYS_CHAIN_CODE
            MySQL_SQL = MySQL_SQL & "   %a% D0010 =  " & M_BUMN.D0010
            frm09OnRegiDB.ShowDialog()

            If MySQL_REC(0) = MySQL_OK Then
                M_BUMN_UPD2 = True
            End If

        Catch ex As Exception
            ERROR_MESSAGE("", "M_BUMN_UPD2", ex.Message)
        End Try

    End Function
    Function M_BUMN_DEL() As Boolean

        M_BUMN_DEL = False

        Try

            ' Removes the row of this chain whose D0010 matches M_BUMN.D0010, so the caller must
            ' set that key before calling.
            MySQL_MODE = "delete"
            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "DELETE FROM M_BUMN"
            MySQL_SQL = MySQL_SQL & " WHERE chain =  " & SYS_CHAIN_CODE
            MySQL_SQL = MySQL_SQL & "   %a% D0010 =  " & M_BUMN.D0010
            frm09OnRegiDB.ShowDialog()

            If MySQL_REC(0) = MySQL_OK Then
                M_BUMN_DEL = True
            End If

        Catch ex As Exception
            ERROR_MESSAGE("", "M_BUMN_DEL", ex.Message)
        End Try

    End Function
    '----------------------------------------------------------------------------
    'マスタ取得
    '----------------------------------------------------------------------------
    Function M_BSKB_GET(intBSKB As Integer) As Boolean

        ' Reads the row with the given D0010 into the M_BSKB record. If the status is not OK, the
        ' record keeps its earlier values and the result is False.
        M_BSKB_GET = False

        Try

            MySQL_MODE = "select"
            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "SELECT * FROM M_BSKB"
            MySQL_SQL = MySQL_SQL & " WHERE chain =  " & SYS_CHAIN_CODE
            MySQL_SQL = MySQL_SQL & "   %a% D0010 =  " & intBSKB
            frm09OnRegiDB.ShowDialog()

            ' For a single-row select, the row text arrives in slot 1 and the status in slot 2.
            ' After splitting on "<>", element 0 is not read, element 1 becomes D0010 and element
            ' 2 becomes D0020. A non-numeric element 1 makes CInt throw, which is caught and
            ' leaves the result False.
            If MySQL_REC(2) = MySQL_OK Then
                Dim str() As String
                str = Split(MySQL_REC(1), "<>")
                M_BSKB.D0010 = CInt(str(1))
                M_BSKB.D0020 = str(2)
                M_BSKB_GET = True
            End If

        Catch ex As Exception
            ERROR_MESSAGE("", "M_BSKB_GET", ex.Message)
        End Try

    End Function
    Function M_BSKB_GETALL() As Boolean

        ' Loads every M_BSKB row of the chain into M_BSKB_TB in D0010 order, with the number of
        ' rows in M_BSKB_CNT.
        M_BSKB_GETALL = False

        Try

            MySQL_MODE = "select"
            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "SELECT * FROM M_BSKB"
            MySQL_SQL = MySQL_SQL & " WHERE chain =  " & SYS_CHAIN_CODE
            MySQL_SQL = MySQL_SQL & " ORDER BY D0010"
            frm09OnRegiDB.ShowDialog()

            Dim M_CNT As Integer = 0
            ' For a list select, the status sits in the last slot, MySQL_CNT - 1, and the rows
            ' fill slots 1 through MySQL_CNT - 2. For example, MySQL_CNT = 5 puts the status in
            ' slot 4 and yields three rows from slots 1 to 3.
            If MySQL_REC(MySQL_CNT - 1) = MySQL_OK Then
                For i = 1 To MySQL_CNT - 2
                    Dim str() As String
                    str = Split(MySQL_REC(i), "<>")
                    ' Each row grows the array by one, so after n rows its upper bound is n - 1.
                    ' With no rows the array is not touched and keeps any earlier contents, so
                    ' loops over it must be bounded by M_BSKB_CNT.
                    ReDim Preserve M_BSKB_TB(M_CNT)
                    M_BSKB_TB(M_CNT).D0010 = CInt(str(1))
                    M_BSKB_TB(M_CNT).D0020 = str(2)
                    M_CNT = M_CNT + 1
                Next
            End If
            ' The count is stored even when the status is not OK, and it is then 0.
            M_BSKB_CNT = M_CNT

            ' True is returned whenever no exception occurred, including an empty or non-OK
            ' result, so only a thrown error shows up as False.
            M_BSKB_GETALL = True

        Catch ex As Exception
            ERROR_MESSAGE("", "M_BSKB_GETALL", ex.Message)
        End Try

    End Function
    Function M_BSKB_INS() As Boolean

        M_BSKB_INS = False

        Try

            ' Inserts the chain code, the numeric D0010 and the quoted D0020 taken from the M_BSKB
            ' record.
            MySQL_MODE = "insert"
            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "INSERT INTO M_BSKB"
            MySQL_SQL = MySQL_SQL & "(chain"
            MySQL_SQL = MySQL_SQL & ",D0010"
            MySQL_SQL = MySQL_SQL & ",D0020"
            MySQL_SQL = MySQL_SQL & ")"
            MySQL_SQL = MySQL_SQL & " VALUES "
            MySQL_SQL = MySQL_SQL & "( " & SYS_CHAIN_CODE
            MySQL_SQL = MySQL_SQL & ", " & M_BSKB.D0010
            MySQL_SQL = MySQL_SQL & ",'" & SqlTextLiteral(M_BSKB.D0020) & "'"
            MySQL_SQL = MySQL_SQL & ")"
            frm09OnRegiDB.ShowDialog()

            If MySQL_REC(0) = MySQL_OK Then
                M_BSKB_INS = True
            End If

        Catch ex As Exception
            ERROR_MESSAGE("", "M_BSKB_INS", ex.Message)
        End Try

    End Function
    Function M_BSKB_UPD() As Boolean

        M_BSKB_UPD = False

        Try

            ' Rewrites D0020 of the row matched by the chain code and M_BSKB.D0010, and D0010
            ' itself cannot change through this call.
            MySQL_MODE = "update"
            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "UPDATE M_BSKB"
            MySQL_SQL = MySQL_SQL & "   SET D0020 = '" & SqlTextLiteral(M_BSKB.D0020) & "'"
            MySQL_SQL = MySQL_SQL & " WHERE chain =  " & SYS_CHAIN_CODE
            MySQL_SQL = MySQL_SQL & "   %a% D0010 =  " & M_BSKB.D0010
            frm09OnRegiDB.ShowDialog()

            If MySQL_REC(0) = MySQL_OK Then
                M_BSKB_UPD = True
            End If

        Catch ex As Exception
            ERROR_MESSAGE("", "M_BSKB_UPD", ex.Message)
        End Try

    End Function
    Function M_BSKB_DEL() As Boolean

        M_BSKB_DEL = False

        Try

            ' Deletes the single M_BSKB row matched by the chain code and M_BSKB.D0010.
            MySQL_MODE = "delete"
            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "DELETE FROM M_BSKB"
            MySQL_SQL = MySQL_SQL & " WHERE chain =  " & SYS_CHAIN_CODE
            MySQL_SQL = MySQL_SQL & "   %a% D0010 =  " & M_BSKB.D0010
            frm09OnRegiDB.ShowDialog()

            If MySQL_REC(0) = MySQL_OK Then
                M_BSKB_DEL = True
            End If

        Catch ex As Exception
            ERROR_MESSAGE("", "M_BSKB_DEL", ex.Message)
        End Try

    End Function
    '----------------------------------------------------------------------------
    'マスタ取得
    '----------------------------------------------------------------------------
    Function M_BRUI_GET(intBRUI As Integer) As Boolean

        ' Reads one M_BRUI row by D0010 into the M_BRUI record, parsing slot 1 and checking slot 2
        ' the same way as M_BSKB_GET.
        M_BRUI_GET = False

        Try

            MySQL_MODE = "select"
            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "SELECT * FROM M_BRUI"
            MySQL_SQL = MySQL_SQL & " WHERE chain =  " & SYS_CHAIN_CODE
            MySQL_SQL = MySQL_SQL & "   %a% D0010 =  " & intBRUI
            frm09OnRegiDB.ShowDialog()

            If MySQL_REC(2) = MySQL_OK Then
                Dim str() As String
                str = Split(MySQL_REC(1), "<>")
                M_BRUI.D0010 = CInt(str(1))
                M_BRUI.D0020 = str(2)
                M_BRUI_GET = True
            End If

        Catch ex As Exception
            ERROR_MESSAGE("", "M_BRUI_GET", ex.Message)
        End Try

    End Function
    Function M_BRUI_GETALL(Optional strKUBUN As String = "") As Boolean

        ' Fills M_BRUI_TB and M_BRUI_CNT with every M_BRUI row of the chain in D0010 order,
        ' following the slot layout of M_BSKB_GETALL.
        M_BRUI_GETALL = False

        Try

            MySQL_MODE = "select"
            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "SELECT * FROM M_BRUI"
            MySQL_SQL = MySQL_SQL & " WHERE chain =  " & SYS_CHAIN_CODE
            MySQL_SQL = MySQL_SQL & " ORDER BY D0010"
            frm09OnRegiDB.ShowDialog()

            Dim M_CNT As Integer = 0
            If MySQL_REC(MySQL_CNT - 1) = MySQL_OK Then
                For i = 1 To MySQL_CNT - 2
                    Dim str() As String
                    str = Split(MySQL_REC(i), "<>")
                    ' As with M_BSKB_TB, an empty result leaves the array as it was, so M_BRUI_CNT
                    ' is the only valid bound.
                    ReDim Preserve M_BRUI_TB(M_CNT)
                    M_BRUI_TB(M_CNT).D0010 = CInt(str(1))
                    M_BRUI_TB(M_CNT).D0020 = str(2)
                    M_CNT = M_CNT + 1
                Next
            End If
            M_BRUI_CNT = M_CNT

            ' True is returned unless an exception occurred, even when no rows came back.
            M_BRUI_GETALL = True

        Catch ex As Exception
            ERROR_MESSAGE("", "M_BRUI_GETALL", ex.Message)
        End Try

    End Function
    Function M_BRUI_INS() As Boolean

        M_BRUI_INS = False

        Try

            ' Inserts the chain code, D0010 and the escaped D0020 from the M_BRUI record.
            MySQL_MODE = "insert"
            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "INSERT INTO M_BRUI"
            MySQL_SQL = MySQL_SQL & "(chain"
            MySQL_SQL = MySQL_SQL & ",D0010"
            MySQL_SQL = MySQL_SQL & ",D0020"
            MySQL_SQL = MySQL_SQL & ")"
            MySQL_SQL = MySQL_SQL & " VALUES "
            MySQL_SQL = MySQL_SQL & "( " & SYS_CHAIN_CODE
            MySQL_SQL = MySQL_SQL & ", " & M_BRUI.D0010
            MySQL_SQL = MySQL_SQL & ",'" & SqlTextLiteral(M_BRUI.D0020) & "'"
            MySQL_SQL = MySQL_SQL & ")"
            frm09OnRegiDB.ShowDialog()

            If MySQL_REC(0) = MySQL_OK Then
                M_BRUI_INS = True
            End If

        Catch ex As Exception
            ERROR_MESSAGE("", "M_BRUI_INS", ex.Message)
        End Try

    End Function
    Function M_BRUI_UPD() As Boolean

        M_BRUI_UPD = False

        Try

            ' Changes only D0020 of the M_BRUI row keyed by the chain code and M_BRUI.D0010.
            MySQL_MODE = "update"
            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "UPDATE M_BRUI"
            MySQL_SQL = MySQL_SQL & "   SET D0020 = '" & SqlTextLiteral(M_BRUI.D0020) & "'"
            MySQL_SQL = MySQL_SQL & " WHERE chain =  " & SYS_CHAIN_CODE
            MySQL_SQL = MySQL_SQL & "   %a% D0010 =  " & M_BRUI.D0010
            frm09OnRegiDB.ShowDialog()

            If MySQL_REC(0) = MySQL_OK Then
                M_BRUI_UPD = True
            End If

        Catch ex As Exception
            ERROR_MESSAGE("", "M_BRUI_UPD", ex.Message)
        End Try

    End Function
    Function M_BRUI_DEL() As Boolean

        M_BRUI_DEL = False

        Try

            ' Deletes the M_BRUI row keyed by the chain code and M_BRUI.D0010.
            MySQL_MODE = "delete"
            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "DELETE FROM M_BRUI"
            MySQL_SQL = MySQL_SQL & " WHERE chain =  " & SYS_CHAIN_CODE
            MySQL_SQL = MySQL_SQL & "   %a% D0010 =  " & M_BRUI.D0010
            frm09OnRegiDB.ShowDialog()

            If MySQL_REC(0) = MySQL_OK Then
                M_BRUI_DEL = True
            End If

        Catch ex As Exception
            ERROR_MESSAGE("", "M_BRUI_DEL", ex.Message)
        End Try

    End Function
    '----------------------------------------------------------------------------
    'マスタ取得
    '----------------------------------------------------------------------------
    Function M_BRU2_GET(intBRUI As Integer, intBRU2 As Integer) As Boolean

        ' Reads one M_BRU2 row keyed by both D0010 and D0020, so a D0010 value alone does not
        ' identify a row in this table.
        M_BRU2_GET = False

        Try

            MySQL_MODE = "select"
            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "SELECT * FROM M_BRU2"
            MySQL_SQL = MySQL_SQL & " WHERE chain =  " & SYS_CHAIN_CODE
            MySQL_SQL = MySQL_SQL & "   %a% D0010 =  " & intBRUI
            MySQL_SQL = MySQL_SQL & "   %a% D0020 =  " & intBRU2
            frm09OnRegiDB.ShowDialog()

            ' Split elements 1 and 2 are both converted with CInt, and element 3 is kept as text
            ' in D0030.
            If MySQL_REC(2) = MySQL_OK Then
                Dim str() As String
                str = Split(MySQL_REC(1), "<>")
                M_BRU2.D0010 = CInt(str(1))
                M_BRU2.D0020 = CInt(str(2))
                M_BRU2.D0030 = str(3)
                M_BRU2_GET = True
            End If

        Catch ex As Exception
            ERROR_MESSAGE("", "M_BRU2_GET", ex.Message)
        End Try

    End Function
    Function M_BRU2_GETALL(intBRU2 As Integer) As Boolean

        ' Loads every M_BRU2 row whose D0010 equals the argument into M_BRU2_TB. Because D0010 is
        ' fixed by the filter, the ORDER BY effectively sorts by D0020.
        M_BRU2_GETALL = False

        Try

            MySQL_MODE = "select"
            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "SELECT * FROM M_BRU2"
            MySQL_SQL = MySQL_SQL & " WHERE chain =  " & SYS_CHAIN_CODE
            MySQL_SQL = MySQL_SQL & "   %a% D0010 =  " & intBRU2
            MySQL_SQL = MySQL_SQL & " ORDER BY D0010, D0020"
            frm09OnRegiDB.ShowDialog()

            Dim M_CNT As Integer = 0
            ' The same slot layout as the other list reads applies, with the status in the last
            ' slot and the rows in between.
            If MySQL_REC(MySQL_CNT - 1) = MySQL_OK Then
                For i = 1 To MySQL_CNT - 2
                    Dim str() As String
                    str = Split(MySQL_REC(i), "<>")
                    ' The array grows one element per row, and an empty result leaves it
                    ' unchanged, so M_BRU2_CNT must bound any loop over it.
                    ReDim Preserve M_BRU2_TB(M_CNT)
                    M_BRU2_TB(M_CNT).D0010 = CInt(str(1))
                    M_BRU2_TB(M_CNT).D0020 = CInt(str(2))
                    M_BRU2_TB(M_CNT).D0030 = str(3)
                    M_CNT = M_CNT + 1
                Next
            End If
            M_BRU2_CNT = M_CNT

            ' The result is True whenever no exception was thrown, whatever status the dialog
            ' reported.
            M_BRU2_GETALL = True

        Catch ex As Exception
            ERROR_MESSAGE("", "M_BRU2_GETALL", ex.Message)
        End Try

    End Function

End Module
