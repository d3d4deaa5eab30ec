' Reads and writes the chain's master tables M_SYSF, M_TORI and M_NEBI, and stamps times into
' m_mstupd. Each call puts SQL text and a mode into the shared MySQL_SQL and MySQL_MODE globals,
' then calls frm09OnRegiDB.ShowDialog to run it, then reads the outcome from MySQL_REC and
' MySQL_CNT. Loaders fill module-level arrays and their counts (M_SYSF_TB, M_TORI_TB with
' M_TORI_CNT, M_NEBI_TB with TNEBKEY and SNEBKEY). Single-record TORI functions read from and
' write to the shared M_TORI record, so callers set M_TORI.D0010, and any other fields, before
' calling. Text values pass through M_SQLTEXT inside quoted literals, numbers are embedded with
' CStr, and each function returns False on a non-OK status or an exception.
Option Strict Off
Option Explicit On

Partial Module mod70MPOSMST
    ''' <summary>
    ''' Stamps the m_mstupd column named by strMSTNAME, in this chain's row, with the current local
    ''' time as 14 digits (year, month, day, hour, minute, second). The name is placed verbatim as
    ''' an identifier, so it must be an exact column name of m_mstupd.
    ''' </summary>
    Public Function M_MSTUPD_UPD(ByVal strMSTNAME As String) As Boolean

        M_MSTUPD_UPD = False
        Try

            'KEY VALUME SET
            MySQL_MODE = "update"
            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "UPDATE m_mstupd "
            MySQL_SQL = MySQL_SQL & "   SET " & strMSTNAME & " = '" & Now.ToString("yyyyMMddHHmmss") & "'"
            MySQL_SQL = MySQL_SQL & " WHERE updchcd =  " & CStr(SYS_CHAIN_CODE)

            'EXECUTE MYSQL
            frm09OnRegiDB.ShowDialog()

            ' For update, insert and delete modes, the status of the statement is read from the
            ' first slot, MySQL_REC(0).
            If MySQL_REC(0) = MySQL_OK Then
                M_MSTUPD_UPD = True
            End If

        Catch ex As Exception
            ' The return value was set to False at entry, so any exception reported here makes the
            ' caller see False.
            Call ERROR_MESSAGE("", "M_MSTUPD_UPD", ex.Message)
            Exit Function
        End Try

    End Function

    ''' <summary>
    ''' Loads this chain's M_SYSF rows into M_SYSF_TB, placing each row at the index equal to its
    ''' D0010 value (KINOU) rather than in arrival order, so callers can look up a function number
    ''' directly.
    ''' </summary>
    Public Function M_SYSF_GETALL() As Boolean

        M_SYSF_GETALL = False
        Try

            'KEY VALUME SET
            MySQL_MODE = "select"
            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "SELECT * FROM M_SYSF"
            MySQL_SQL = MySQL_SQL & " WHERE chain =  " & CStr(SYS_CHAIN_CODE)
            MySQL_SQL = MySQL_SQL & " ORDER BY D0010"

            'EXECUTE MYSQL
            frm09OnRegiDB.ShowDialog()

            '対象データ無し
            Dim intCNT As Integer
            intCNT = 0
            ' For selects, the status sits in the last slot, MySQL_REC(MySQL_CNT - 1), and data
            ' rows occupy slots 1 through MySQL_CNT - 2. For example, two rows give MySQL_CNT = 4,
            ' with the rows at 1 and 2 and the status at 3.
            If MySQL_REC(MySQL_CNT - 1) = MySQL_OK Then
                Dim strARY() As String
                '変数初期化
                ReDim M_SYSF_TB(300)

                ' The table was just reset to 301 empty slots (0..300). A KINOU outside that range
                ' raises an exception, which is caught and returns False, and a duplicate KINOU
                ' overwrites the earlier row.
                For I As Integer = 1 To MySQL_CNT - 2
                    ' Fields are separated by "<>". Index 0 is not read, and indices 1 to 7 map in
                    ' column order to KINOU through PARA4.
                    strARY = Split(MySQL_REC(I), "<>")

                    intCNT = CInt(strARY(1))
                    M_SYSF_TB(intCNT).KINOU = CInt(strARY(1))
                    M_SYSF_TB(intCNT).KNAME = CStr(strARY(2))
                    M_SYSF_TB(intCNT).KCMNT = CStr(strARY(3))
                    M_SYSF_TB(intCNT).PARA1 = CStr(strARY(4))
                    M_SYSF_TB(intCNT).PARA2 = CStr(strARY(5))
                    M_SYSF_TB(intCNT).PARA3 = CStr(strARY(6))
                    M_SYSF_TB(intCNT).PARA4 = CStr(strARY(7))
                Next
            End If

            ' This is reached even when the status check fails; in that case M_SYSF_TB was not
            ' reset and keeps its previous contents.
            M_SYSF_GETALL = True

        Catch ex As Exception
            Call ERROR_MESSAGE("", "M_SYSF_GETALL", ex.Message)
            Exit Function
        End Try

    End Function

    ''' <summary>
    ''' Writes PARA1 to PARA4 of the first W_SYSF_CNT entries of W_SYSF_TB into columns D0040 to
    ''' D0070 of the M_SYSF row with this chain and D0010 = KINOU. One statement runs per entry.
    ''' With W_SYSF_CNT = 0 nothing runs and the function returns True.
    ''' </summary>
    Public Function M_SYSF_UPD() As Boolean

        M_SYSF_UPD = False
        Try

            For I As Integer = 0 To W_SYSF_CNT - 1

                'KEY VALUME SET
                MySQL_MODE = "update"
                MySQL_SQL = ""
                MySQL_SQL = MySQL_SQL & "UPDATE M_SYSF"
                MySQL_SQL = MySQL_SQL & "   SET D0040 = '" & M_SQLTEXT(W_SYSF_TB(I).PARA1) & "'"
                MySQL_SQL = MySQL_SQL & "     , D0050 = '" & M_SQLTEXT(W_SYSF_TB(I).PARA2) & "'"
                MySQL_SQL = MySQL_SQL & "     , D0060 = '" & M_SQLTEXT(W_SYSF_TB(I).PARA3) & "'"
                MySQL_SQL = MySQL_SQL & "     , D0070 = '" & M_SQLTEXT(W_SYSF_TB(I).PARA4) & "'"
                MySQL_SQL = MySQL_SQL & " WHERE chain =  " & CStr(SYS_CHAIN_CODE)
                ' The chain condition and the key condition are joined by the literal token %a%,
                ' the same token used by every keyed statement in this module.
                MySQL_SQL = MySQL_SQL & "   %a% D0010 =  " & CStr(W_SYSF_TB(I).KINOU)

                'EXECUTE MYSQL
                frm09OnRegiDB.ShowDialog()
                ' The first non-OK status returns False at once; entries already written stay
                ' written, and later entries are not attempted.
                If MySQL_REC(0) <> MySQL_OK Then
                    Exit Function
                End If
            Next

            M_SYSF_UPD = True

        Catch ex As Exception
            Call ERROR_MESSAGE("", "M_SYSF_UPD", ex.Message)
            Exit Function
        End Try

    End Function

    ''' <summary>
    ''' For each W_SYSF_TB entry, builds an UPDATE of D0020 to D0070 keyed only by D0010, with no
    ''' chain condition, and passes the text with 0 to TraceOut. It neither sets MySQL_SQL nor calls
    ''' frm09OnRegiDB.
    ''' </summary>
    Public Function M_SYSF_UPD_ADMIN() As Boolean

        M_SYSF_UPD_ADMIN = False
        Try

            For I As Integer = 0 To W_SYSF_CNT - 1

                TraceOut("" _
                    & "UPDATE M_SYSF" _
                    & "   SET D0020 = '" & W_SYSF_TB(I).KNAME & "'" _
                    & "     , D0030 = '" & W_SYSF_TB(I).KCMNT & "'" _
                    & "     , D0040 = '" & W_SYSF_TB(I).PARA1 & "'" _
                    & "     , D0050 = '" & W_SYSF_TB(I).PARA2 & "'" _
                    & "     , D0060 = '" & W_SYSF_TB(I).PARA3 & "'" _
                    & "     , D0070 = '" & W_SYSF_TB(I).PARA4 & "'" _
                    & " WHERE D0010 =  " & CStr(W_SYSF_TB(I).KINOU), 0)


            Next

            ' Returns True once every entry has been handed to TraceOut; an exception there is
            ' reported and returns False.
            M_SYSF_UPD_ADMIN = True

        Catch ex As Exception
            Call ERROR_MESSAGE("", "M_SYSF_UPD_ADMIN", ex.Message)
            Exit Function
        End Try

    End Function

    ''' <summary>
    ''' Loads every M_TORI row for this chain into M_TORI_TB in D0010 order and sets M_TORI_CNT to
    ''' the number loaded.
    ''' </summary>
    Public Function M_TORI_GETALL() As Boolean

        M_TORI_GETALL = False
        Try

            'KEY VALUME SET
            MySQL_MODE = "select"
            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "SELECT * FROM M_TORI"
            MySQL_SQL = MySQL_SQL & " WHERE chain =  " & CStr(SYS_CHAIN_CODE)
            MySQL_SQL = MySQL_SQL & " ORDER BY D0010"

            'EXECUTE MYSQL
            frm09OnRegiDB.ShowDialog()

            '対象データ無し
            Dim intCNT As Integer
            intCNT = 0
            If MySQL_REC(MySQL_CNT - 1) = MySQL_OK Then
                Dim strARY() As String

                For I As Integer = 1 To MySQL_CNT - 2
                    strARY = Split(MySQL_REC(I), "<>")
                    ' Resizes the array to intCNT + 1 slots while keeping earlier rows, so after n
                    ' rows its upper bound is n - 1. When no rows arrive the array is left
                    ' untouched, so M_TORI_CNT, not the array length, tells how many entries are
                    ' current.
                    ReDim Preserve M_TORI_TB(intCNT)

                    M_TORI_TB(intCNT).D0010 = CInt(strARY(1))
                    M_TORI_TB(intCNT).D0020 = CStr(strARY(2))
                    M_TORI_TB(intCNT).D0030 = CStr(strARY(3))
                    ' D0010, D0035 and D0090 go through CInt; a non-numeric value raises an
                    ' exception, and the function returns False with the array only partly
                    ' refilled.
                    M_TORI_TB(intCNT).D0035 = CInt(strARY(4))
                    M_TORI_TB(intCNT).D0040 = CStr(strARY(5))
                    M_TORI_TB(intCNT).D0050 = CStr(strARY(6))
                    M_TORI_TB(intCNT).D0060 = CStr(strARY(7))
                    M_TORI_TB(intCNT).D0070 = CStr(strARY(8))
                    M_TORI_TB(intCNT).D0080 = CStr(strARY(9))
                    M_TORI_TB(intCNT).D0090 = CInt(strARY(10))
                    M_TORI_TB(intCNT).D0100 = CStr(strARY(11))
                    M_TORI_TB(intCNT).D0110 = CStr(strARY(12))
                    M_TORI_TB(intCNT).D0120 = CStr(strARY(13))
                    M_TORI_TB(intCNT).D0130 = CStr(strARY(14))
                    M_TORI_TB(intCNT).D0140 = CStr(strARY(15))

                    intCNT = intCNT + 1
                Next
            End If
            ' CShort narrows the count; more than 32767 rows would overflow into the Catch.
            M_TORI_CNT = CShort(intCNT)

            M_TORI_GETALL = True

        Catch ex As Exception
            Call ERROR_MESSAGE("", "M_TORI_GETALL", ex.Message)
            Exit Function
        End Try

    End Function

    ''' <summary>
    ''' Refills the shared M_TORI record from the row keyed by this chain and the D0010 the caller
    ''' has already placed in M_TORI.D0010.
    ''' </summary>
    Public Function M_TORI_GET() As Boolean

        M_TORI_GET = False
        Try

            'KEY VALUME SET
            MySQL_MODE = "select"
            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "SELECT * FROM M_TORI"
            MySQL_SQL = MySQL_SQL & " WHERE chain =  " & CStr(SYS_CHAIN_CODE)
            MySQL_SQL = MySQL_SQL & "   %a% D0010 =  " & CStr(M_TORI.D0010)

            'EXECUTE MYSQL
            frm09OnRegiDB.ShowDialog()

            ' Succeeds only when exactly one row came back: the data is then at MySQL_REC(1) and
            ' the status at MySQL_REC(2), matching the slot layout the loaders use. With two or
            ' more rows, slot 2 holds data, so the function returns False and M_TORI is left as it
            ' was.
            If MySQL_REC(2) = MySQL_OK Then

                Dim strARY() As String
                strARY = Split(MySQL_REC(1), "<>")
                M_TORI.D0010 = CInt(strARY(1))
                M_TORI.D0020 = CStr(strARY(2))
                M_TORI.D0030 = CStr(strARY(3))
                M_TORI.D0035 = CInt(strARY(4))
                M_TORI.D0040 = CStr(strARY(5))
                M_TORI.D0050 = CStr(strARY(6))
                M_TORI.D0060 = CStr(strARY(7))
                M_TORI.D0070 = CStr(strARY(8))
                M_TORI.D0080 = CStr(strARY(9))
                M_TORI.D0090 = CInt(strARY(10))
                M_TORI.D0100 = CStr(strARY(11))
                M_TORI.D0110 = CStr(strARY(12))
                M_TORI.D0120 = CStr(strARY(13))
                M_TORI.D0130 = CStr(strARY(14))
                M_TORI.D0140 = CStr(strARY(15))
                M_TORI_GET = True
            End If

        Catch ex As Exception
            Call ERROR_MESSAGE("", "M_TORI_GET", ex.Message)
            Exit Function
        End Try

    End Function

    ''' <summary>
    ''' Inserts M_TORI as a new row for this chain. The column list and the VALUES list have 16
    ''' entries each, chain first, and must stay in the same order. D0010, D0035 and D0090 are
    ''' written unquoted; every other field is a quoted M_SQLTEXT literal.
    ''' </summary>
    Public Function M_TORI_INS() As Boolean

        M_TORI_INS = False
        Try

            'KEY VALUME SET
            MySQL_MODE = "insert"
            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "INSERT INTO M_TORI"
            MySQL_SQL = MySQL_SQL & "(chain"
            MySQL_SQL = MySQL_SQL & ",D0010"
            MySQL_SQL = MySQL_SQL & ",D0020"
            MySQL_SQL = MySQL_SQL & ",D0030"
            MySQL_SQL = MySQL_SQL & ",D0035"
            MySQL_SQL = MySQL_SQL & ",D0040"
            MySQL_SQL = MySQL_SQL & ",D0050"
            MySQL_SQL = MySQL_SQL & ",D0060"
            MySQL_SQL = MySQL_SQL & ",D0070"
            MySQL_SQL = MySQL_SQL & ",D0080"
            MySQL_SQL = MySQL_SQL & ",D0090"
            MySQL_SQL = MySQL_SQL & ",D0100"
            MySQL_SQL = MySQL_SQL & ",D0110"
            MySQL_SQL = MySQL_SQL & ",D0120"
            MySQL_SQL = MySQL_SQL & ",D0130"
            MySQL_SQL = MySQL_SQL & ",D0140"
            MySQL_SQL = MySQL_SQL & ")"
            MySQL_SQL = MySQL_SQL & " VALUES "
            MySQL_SQL = MySQL_SQL & "( " & CStr(SYS_CHAIN_CODE)
            MySQL_SQL = MySQL_SQL & ", " & CStr(M_TORI.D0010)
            MySQL_SQL = MySQL_SQL & ",'" & M_SQLTEXT(M_TORI.D0020) & "'"
            MySQL_SQL = MySQL_SQL & ",'" & M_SQLTEXT(M_TORI.D0030) & "'"
            MySQL_SQL = MySQL_SQL & ", " & CStr(M_TORI.D0035)
            MySQL_SQL = MySQL_SQL & ",'" & M_SQLTEXT(M_TORI.D0040) & "'"
            MySQL_SQL = MySQL_SQL & ",'" & M_SQLTEXT(M_TORI.D0050) & "'"
            MySQL_SQL = MySQL_SQL & ",'" & M_SQLTEXT(M_TORI.D0060) & "'"
            MySQL_SQL = MySQL_SQL & ",'" & M_SQLTEXT(M_TORI.D0070) & "'"
            MySQL_SQL = MySQL_SQL & ",'" & M_SQLTEXT(M_TORI.D0080) & "'"
            MySQL_SQL = MySQL_SQL & ", " & CStr(M_TORI.D0090)
            MySQL_SQL = MySQL_SQL & ",'" & M_SQLTEXT(M_TORI.D0100) & "'"
            MySQL_SQL = MySQL_SQL & ",'" & M_SQLTEXT(M_TORI.D0110) & "'"
            MySQL_SQL = MySQL_SQL & ",'" & M_SQLTEXT(M_TORI.D0120) & "'"
            MySQL_SQL = MySQL_SQL & ",'" & M_SQLTEXT(M_TORI.D0130) & "'"
            MySQL_SQL = MySQL_SQL & ",'" & M_SQLTEXT(M_TORI.D0140) & "'"
            MySQL_SQL = MySQL_SQL & ")"

            'EXECUTE MYSQL
            frm09OnRegiDB.ShowDialog()


            ' True means only that the statement's status was OK.
            If MySQL_REC(0) = MySQL_OK Then
                M_TORI_INS = True
            End If

        Catch ex As Exception
            Call ERROR_MESSAGE("", "M_TORI_INS", ex.Message)
            Exit Function
        End Try

    End Function

    ''' <summary>
    ''' Overwrites every non-key column of the row matching this chain and M_TORI.D0010 with the
    ''' current M_TORI values. D0010 serves only as the key, so it cannot be changed here.
    ''' </summary>
    Public Function M_TORI_UPD() As Boolean

        M_TORI_UPD = False
        Try

            'KEY VALUME SET
            MySQL_MODE = "update"
            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "UPDATE M_TORI"
            MySQL_SQL = MySQL_SQL & "   SET D0020 = '" & M_SQLTEXT(M_TORI.D0020) & "'"
            MySQL_SQL = MySQL_SQL & "     , D0030 = '" & M_SQLTEXT(M_TORI.D0030) & "'"
            MySQL_SQL = MySQL_SQL & "     , D0035 =  " & CStr(M_TORI.D0035)
            MySQL_SQL = MySQL_SQL & "     , D0040 = '" & M_SQLTEXT(M_TORI.D0040) & "'"
            MySQL_SQL = MySQL_SQL & "     , D0050 = '" & M_SQLTEXT(M_TORI.D0050) & "'"
            MySQL_SQL = MySQL_SQL & "     , D0060 = '" & M_SQLTEXT(M_TORI.D0060) & "'"
            MySQL_SQL = MySQL_SQL & "     , D0070 = '" & M_SQLTEXT(M_TORI.D0070) & "'"
            MySQL_SQL = MySQL_SQL & "     , D0080 = '" & M_SQLTEXT(M_TORI.D0080) & "'"
            MySQL_SQL = MySQL_SQL & "     , D0090 =  " & CStr(M_TORI.D0090)
            MySQL_SQL = MySQL_SQL & "     , D0100 = '" & M_SQLTEXT(M_TORI.D0100) & "'"
            MySQL_SQL = MySQL_SQL & "     , D0110 = '" & M_SQLTEXT(M_TORI.D0110) & "'"
            MySQL_SQL = MySQL_SQL & "     , D0120 = '" & M_SQLTEXT(M_TORI.D0120) & "'"
            MySQL_SQL = MySQL_SQL & "     , D0130 = '" & M_SQLTEXT(M_TORI.D0130) & "'"
            MySQL_SQL = MySQL_SQL & "     , D0140 = '" & M_SQLTEXT(M_TORI.D0140) & "'"
            MySQL_SQL = MySQL_SQL & " WHERE chain =  " & CStr(SYS_CHAIN_CODE)
            MySQL_SQL = MySQL_SQL & "   %a% D0010 =  " & CStr(M_TORI.D0010)

            'EXECUTE MYSQL
            frm09OnRegiDB.ShowDialog()

            ' An OK status does not by itself show that a row matched the key.
            If MySQL_REC(0) = MySQL_OK Then
                M_TORI_UPD = True
            End If

        Catch ex As Exception
            Call ERROR_MESSAGE("", "M_TORI_UPD", ex.Message)
            Exit Function
        End Try

    End Function

    ''' <summary>
    ''' Uses the same key as M_TORI_UPD but changes only D0110 to D0140, so stored values in the
    ''' other columns survive even when M_TORI holds different ones.
    ''' </summary>
    Public Function M_TORI_UP2() As Boolean

        M_TORI_UP2 = False
        Try

            MySQL_MODE = "update"
            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "UPDATE M_TORI"
            MySQL_SQL = MySQL_SQL & "   SET D0110 = '" & M_SQLTEXT(M_TORI.D0110) & "'"
            MySQL_SQL = MySQL_SQL & "     , D0120 = '" & M_SQLTEXT(M_TORI.D0120) & "'"
            MySQL_SQL = MySQL_SQL & "     , D0130 = '" & M_SQLTEXT(M_TORI.D0130) & "'"
            MySQL_SQL = MySQL_SQL & "     , D0140 = '" & M_SQLTEXT(M_TORI.D0140) & "'"
            MySQL_SQL = MySQL_SQL & " WHERE chain =  " & CStr(SYS_CHAIN_CODE)
            MySQL_SQL = MySQL_SQL & "   %a% D0010 =  " & CStr(M_TORI.D0010)

            'EXECUTE MYSQL
            frm09OnRegiDB.ShowDialog()

            If MySQL_REC(0) = MySQL_OK Then
                M_TORI_UP2 = True
            End If

        Catch ex As Exception
            Call ERROR_MESSAGE("", "M_TORI_UP2", ex.Message)
            Exit Function
        End Try

    End Function


    ''' <summary>
    ''' Deletes this chain's row whose D0010 equals M_TORI.D0010; the other M_TORI fields play no
    ''' part.
    ''' </summary>
    Public Function M_TORI_DEL() As Boolean

        M_TORI_DEL = False
        Try

            'KEY VALUME SET
            MySQL_MODE = "delete"
            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "DELETE FROM M_TORI"
            MySQL_SQL = MySQL_SQL & " WHERE chain =  " & CStr(SYS_CHAIN_CODE)
            MySQL_SQL = MySQL_SQL & "   %a% D0010 =  " & CStr(M_TORI.D0010)
            'EXECUTE MYSQL
            frm09OnRegiDB.ShowDialog()


            If MySQL_REC(0) = MySQL_OK Then
                M_TORI_DEL = True
            End If

        Catch ex As Exception
            Call ERROR_MESSAGE("", "M_TORI_DEL", ex.Message)
            Exit Function
        End Try

    End Function

    ''' <summary>
    ''' With intKUBUN = 0, loads every M_NEBI row ordered by D0010 then D0020; with any other value,
    ''' loads only rows whose D0010 equals it, ordered by D0020.
    ''' </summary>
    Public Function M_NEBI_GETALL(Optional ByVal intKUBUN As Integer = 0) As Boolean

        M_NEBI_GETALL = False
        Try

            'KEY VALUME SET
            MySQL_MODE = "select"
            MySQL_SQL = ""

            If intKUBUN = 0 Then
                MySQL_SQL = MySQL_SQL & "SELECT * FROM M_NEBI"
                MySQL_SQL = MySQL_SQL & " WHERE chain =  " & CStr(SYS_CHAIN_CODE)
                MySQL_SQL = MySQL_SQL & " ORDER BY D0010, D0020"
            Else
                MySQL_SQL = MySQL_SQL & "SELECT * FROM M_NEBI"
                MySQL_SQL = MySQL_SQL & " WHERE chain =  " & CStr(SYS_CHAIN_CODE)
                MySQL_SQL = MySQL_SQL & "   %a% D0010 =  " & CStr(intKUBUN)
                MySQL_SQL = MySQL_SQL & " ORDER BY D0020"
            End If

            'EXECUTE MYSQL
            frm09OnRegiDB.ShowDialog()

            '対象データ無し
            Dim intCNT As Integer
            intCNT = 0
            ' Both key counters are reset before the status check. After a failed status they stay
            ' 0 while TNEBKEY, SNEBKEY and M_NEBI_TB keep their old entries.
            TNEBKEY_CNT = 0
            SNEBKEY_CNT = 0

            If MySQL_REC(MySQL_CNT - 1) = MySQL_OK Then
                Dim strARY() As String
                For I As Integer = 1 To MySQL_CNT - 2
                    strARY = Split(MySQL_REC(I), "<>")
                    ReDim Preserve M_NEBI_TB(intCNT)

                    M_NEBI_TB(intCNT).D0010 = CInt(strARY(1))
                    M_NEBI_TB(intCNT).D0020 = CInt(strARY(2))
                    M_NEBI_TB(intCNT).D0030 = CStr(strARY(3))
                    M_NEBI_TB(intCNT).D0040 = CStr(strARY(4))
                    M_NEBI_TB(intCNT).D0050 = CStr(strARY(5))
                    M_NEBI_TB(intCNT).D0060 = CInt(strARY(6))
                    ' D0070 and D0080 are not read from the row; every load starts them at 0.
                    M_NEBI_TB(intCNT).D0070 = 0
                    M_NEBI_TB(intCNT).D0080 = 0

                    ' Rows with D0010 = 1 are also copied into TNEBKEY, and rows with D0010 = 2
                    ' into SNEBKEY, each at its running count; other values appear only in
                    ' M_NEBI_TB. For example, rows with D0010 of 1, 1 and 2 give TNEBKEY_CNT 2,
                    ' SNEBKEY_CNT 1 and M_NEBI_CNT 3, and intKUBUN = 1 leaves SNEBKEY_CNT at 0.
                    If M_NEBI_TB(intCNT).D0010 = 1 Then
                        TNEBKEY(TNEBKEY_CNT) = M_NEBI_TB(intCNT)
                        TNEBKEY_CNT = TNEBKEY_CNT + 1
                    ElseIf M_NEBI_TB(intCNT).D0010 = 2 Then
                        SNEBKEY(SNEBKEY_CNT) = M_NEBI_TB(intCNT)
                        SNEBKEY_CNT = SNEBKEY_CNT + 1
                    End If
                    intCNT = intCNT + 1

                Next
            End If
            M_NEBI_CNT = CShort(intCNT)

            M_NEBI_GETALL = True

        Catch ex As Exception
            Call ERROR_MESSAGE("", "M_NEBI_GETALL", ex.Message)
            Exit Function
        End Try

    End Function

    ''' <summary>
    ''' Prepares text for a single-quoted SQL literal by doubling each backslash and each single
    ''' quote. For example, it's a\b becomes it''s a\\b, and Nothing becomes an empty string.
    ''' </summary>
    Private Function M_SQLTEXT(ByVal strVALUE As String) As String
        If strVALUE Is Nothing Then Return ""
        Return strVALUE.Replace("\", "\\").Replace("'", "''")
    End Function

End Module
