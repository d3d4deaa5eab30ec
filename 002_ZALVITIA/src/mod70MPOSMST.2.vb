' Reads and writes rows of the M_NEBI and M_BUMN tables, each statement limited to the current
' SYS_CHAIN_CODE. Each method composes SQL text into the shared MySQL_SQL and MySQL_MODE, then
' opens frm09OnRegiDB modally, and afterwards inspects MySQL_REC for the outcome. Single-row reads
' split the returned record on "<>" into the shared M_NEBI or M_BUMN structure. List reads fill
' M_BUMN_TB and set M_BUMN_CNT, and writes take their values from those same structures. Because
' every method goes through the same globals, each result must be read right after ShowDialog,
' before another call replaces it.
Option Strict Off
Option Explicit On


Partial Module mod70MPOSMST
    '========================================================================================
    '   M_NEBI
    '========================================================================================
    Public Function M_NEBI_GET(ByVal strKUBUN As String, ByVal intCODE As Integer) As Boolean

        ' Starts as False so that any exception caught below is reported through ERROR_MESSAGE and
        ' the function still returns False.
        M_NEBI_GET = False
        Try
            MySQL_MODE = "select"
            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "SELECT * FROM M_NEBI"
            MySQL_SQL = MySQL_SQL & " WHERE chain =  " & SYS_CHAIN_CODE
            ' The row is keyed by chain, by D0020 from intCODE and by D0010 from the escaped
            ' strKUBUN, and all three must match.
            MySQL_SQL = MySQL_SQL & "   %a% D0020 =  " & intCODE
            MySQL_SQL = MySQL_SQL & "   %a% D0010 = '" & SQL_ESC(strKUBUN) & "'"
            ' ShowDialog is modal, so MySQL_REC is read only after the dialog has closed.
            frm09OnRegiDB.ShowDialog()
            ' For a single-row select the code reads the status from MySQL_REC(2) and the row from
            ' MySQL_REC(1). Any other status returns False and leaves M_NEBI unchanged.
            If MySQL_REC(2) = MySQL_OK Then
                Dim strWROT() As String
                ' Fields are separated by "<>" and read from index 1, so element 0 is never used.
                ' For example "x<>3<>7<>..." gives D0010 = 3 and D0020 = 7. A non-numeric value in
                ' a CInt field throws, ends in the Catch and returns False.
                strWROT = Split(MySQL_REC(1), "<" & ">")
                M_NEBI.D0010 = CInt(strWROT(1))
                M_NEBI.D0020 = CInt(strWROT(2))
                M_NEBI.D0030 = strWROT(3)
                M_NEBI.D0040 = strWROT(4)
                M_NEBI.D0050 = strWROT(5)
                M_NEBI.D0060 = CInt(strWROT(6))
                ' D0070 and D0080 are not taken from the row; they are reset to 0 on every
                ' successful read.
                M_NEBI.D0070 = 0
                M_NEBI.D0080 = 0
                M_NEBI_GET = True
            Else
                M_NEBI_GET = False
            End If

        Catch ex As Exception
            Call ERROR_MESSAGE("", "M_NEBI_GET", ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Inserts the current contents of M_NEBI under SYS_CHAIN_CODE, so the caller fills M_NEBI
    ''' first. D0070 and D0080 are not written.
    ''' </summary>
    Public Function M_NEBI_INS() As Boolean

        M_NEBI_INS = False
        Try
            MySQL_MODE = "insert"
            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "INSERT INTO M_NEBI"
            MySQL_SQL = MySQL_SQL & "(chain"
            MySQL_SQL = MySQL_SQL & ",D0010"
            MySQL_SQL = MySQL_SQL & ",D0020"
            MySQL_SQL = MySQL_SQL & ",D0030"
            MySQL_SQL = MySQL_SQL & ",D0040"
            MySQL_SQL = MySQL_SQL & ",D0050"
            MySQL_SQL = MySQL_SQL & ",D0060"
            MySQL_SQL = MySQL_SQL & ")"
            MySQL_SQL = MySQL_SQL & " VALUES "
            MySQL_SQL = MySQL_SQL & "( " & SYS_CHAIN_CODE
            MySQL_SQL = MySQL_SQL & ", " & M_NEBI.D0010
            MySQL_SQL = MySQL_SQL & ",'" & M_NEBI.D0020 & "'"
            MySQL_SQL = MySQL_SQL & ",'" & SQL_ESC(M_NEBI.D0030) & "'"
            MySQL_SQL = MySQL_SQL & ",'" & SQL_ESC(M_NEBI.D0040) & "'"
            MySQL_SQL = MySQL_SQL & ",'" & SQL_ESC(M_NEBI.D0050) & "'"
            MySQL_SQL = MySQL_SQL & ", " & M_NEBI.D0060
            MySQL_SQL = MySQL_SQL & ")"
            frm09OnRegiDB.ShowDialog()
            ' Writes report their status in MySQL_REC(0), not in MySQL_REC(2) as the selects do.
            If MySQL_REC(0) = MySQL_OK Then
                M_NEBI_INS = True
            Else
                M_NEBI_INS = False
            End If

        Catch ex As Exception
            Call ERROR_MESSAGE("", "M_NEBI_INS", ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Rewrites D0030 through D0060 of the row keyed by chain and by D0010 and D0020 from M_NEBI.
    ''' The key columns are never changed here, so with these methods a key change takes M_NEBI_DEL
    ''' followed by M_NEBI_INS.
    ''' </summary>
    Public Function M_NEBI_UPD() As Boolean

        M_NEBI_UPD = False
        Try
            MySQL_MODE = "update"
            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "UPDATE M_NEBI"
            MySQL_SQL = MySQL_SQL & "   SET D0030 = '" & SQL_ESC(M_NEBI.D0030) & "'"
            MySQL_SQL = MySQL_SQL & "     , D0040 = '" & SQL_ESC(M_NEBI.D0040) & "'"
            MySQL_SQL = MySQL_SQL & "     , D0050 = '" & SQL_ESC(M_NEBI.D0050) & "'"
            ' D0060 is numeric and written unquoted, while the three text columns pass through
            ' SQL_ESC.
            MySQL_SQL = MySQL_SQL & "     , D0060 =  " & M_NEBI.D0060
            MySQL_SQL = MySQL_SQL & " WHERE chain =  " & SYS_CHAIN_CODE
            MySQL_SQL = MySQL_SQL & "   %a% D0010 =  " & M_NEBI.D0010
            MySQL_SQL = MySQL_SQL & "   %a% D0020 =  " & M_NEBI.D0020
            frm09OnRegiDB.ShowDialog()
            If MySQL_REC(0) = MySQL_OK Then
                M_NEBI_UPD = True
            Else
                M_NEBI_UPD = False
            End If

        Catch ex As Exception
            Call ERROR_MESSAGE("", "M_NEBI_UPD", ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Deletes by the same three-part key as M_NEBI_UPD, read from the current M_NEBI values, so
    ''' M_NEBI must hold the target row's D0010 and D0020 before the call.
    ''' </summary>
    Public Function M_NEBI_DEL() As Boolean

        M_NEBI_DEL = False
        Try
            MySQL_MODE = "delete"
            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "DELETE FROM M_NEBI"
            MySQL_SQL = MySQL_SQL & " WHERE chain =  " & SYS_CHAIN_CODE
            MySQL_SQL = MySQL_SQL & "   %a% D0010 =  " & M_NEBI.D0010
            MySQL_SQL = MySQL_SQL & "   %a% D0020 =  " & M_NEBI.D0020
            frm09OnRegiDB.ShowDialog()
            If MySQL_REC(0) = MySQL_OK Then
                M_NEBI_DEL = True
            Else
                M_NEBI_DEL = False
            End If
        Catch ex As Exception
            Call ERROR_MESSAGE("", "M_NEBI_DEL", ex.Message)
        End Try
    End Function
    '======================================================================================
    '   M_BGRP
    '========================================================================================
    Public Function M_BGRP_INS() As Boolean

        M_BGRP_INS = False
        Try
            Dim strTXT As String = ""
            strTXT = strTXT & "INSERT INTO M_BGRP"
            strTXT = strTXT & "(D0010"
            strTXT = strTXT & ",D0020"
            strTXT = strTXT & ")"
            strTXT = strTXT & " VALUES "
            strTXT = strTXT & "( " & CStr(M_BGRP.D0010)
            strTXT = strTXT & ", " & M_BGRP.D0020
            strTXT = strTXT & ")"
            M_BGRP_INS = True
        Catch ex As Exception
            Call ERROR_MESSAGE("", "M_BGRP_INS", ex.Message)
        End Try
    End Function

    Public Function M_BGRP_UPD() As Boolean

        M_BGRP_UPD = False
        Try
            Dim strTXT As String = ""
            strTXT = strTXT & "UPDATE M_BGRP"
            strTXT = strTXT & "   SET D0020 =  " & M_BGRP.D0020
            M_BGRP_UPD = True

        Catch ex As Exception
            Call ERROR_MESSAGE("", "M_BGRP_UPD", ex.Message)
        End Try
    End Function
    Public Function M_BGRP_DEL() As Boolean

        M_BGRP_DEL = False
        Try
            Dim strTXT As String = ""
            strTXT = strTXT & "DELETE FROM M_BGRP" & " WHERE D0010 = " & CStr(M_BGRP.D0010)
            M_BGRP_DEL = True

        Catch ex As Exception
            Call ERROR_MESSAGE("", "M_BGRP_DEL", ex.Message)
        End Try
    End Function
    '========================================================================================
    '   M_BUMN
    '========================================================================================
    Public Function M_BUMN_GET(ByVal intBUMON As Integer) As Boolean

        M_BUMN_GET = False
        Try
            MySQL_MODE = "select"
            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "SELECT * FROM M_BUMN"
            MySQL_SQL = MySQL_SQL & " WHERE chain =  " & SYS_CHAIN_CODE
            MySQL_SQL = MySQL_SQL & "   %a% D0010 =  " & intBUMON
            frm09OnRegiDB.ShowDialog()
            ' Uses the same layout as M_NEBI_GET, with the status in MySQL_REC(2) and the row in
            ' MySQL_REC(1). Its seventeen fields at indexes 1 to 17 map in column order, with
            ' D0035 at index 4 between D0030 and D0040.
            If MySQL_REC(2) = MySQL_OK Then
                Dim strWROT() As String
                strWROT = Split(MySQL_REC(1), "<" & ">")
                M_BUMN.D0010 = CInt(strWROT(1))
                M_BUMN.D0020 = CInt(strWROT(2))
                M_BUMN.D0030 = strWROT(3)
                M_BUMN.D0035 = strWROT(4)
                M_BUMN.D0040 = strWROT(5)
                M_BUMN.D0050 = strWROT(6)
                M_BUMN.D0060 = strWROT(7)
                M_BUMN.D0070 = CInt(strWROT(8))
                M_BUMN.D0080 = CInt(strWROT(9))
                M_BUMN.D0090 = CInt(strWROT(10))
                M_BUMN.D0100 = CInt(strWROT(11))
                M_BUMN.D0110 = strWROT(12)
                M_BUMN.D0120 = strWROT(13)
                M_BUMN.D0130 = strWROT(14)
                M_BUMN.D0140 = strWROT(15)
                M_BUMN.D0150 = CInt(strWROT(16))
                M_BUMN.D0160 = CInt(strWROT(17))
                M_BUMN_GET = True
            Else
                M_BUMN_GET = False
            End If

        Catch ex As Exception
            Call ERROR_MESSAGE("", "M_BUMN_GET", ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Loads every M_BUMN row of the chain into M_BUMN_TB, ordered by D0010. A strKUBUN of "仕入"
    ''' keeps only rows with a non-empty D0035, and "OTC" keeps only rows with D0020 = 2. Any other
    ''' value, including the default empty string, adds no filter.
    ''' </summary>
    Public Function M_BUMN_GETALL(Optional ByVal strKUBUN As String = "") As Boolean

        M_BUMN_GETALL = False
        Try
            MySQL_MODE = "select"
            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "SELECT * FROM M_BUMN"
            MySQL_SQL = MySQL_SQL & " WHERE chain =  " & SYS_CHAIN_CODE
            If strKUBUN = "仕入" Then
                MySQL_SQL = MySQL_SQL & "   %a% D0035 <> ''"
            ElseIf strKUBUN = "OTC" Then
                MySQL_SQL = MySQL_SQL & "   %a% D0020 =  2"
            End If
            MySQL_SQL = MySQL_SQL & " ORDER BY D0010"
            frm09OnRegiDB.ShowDialog()
            Dim i As Integer
            i = 0
            ' For a list select the code reads the status from the last entry, MySQL_REC(MySQL_CNT
            ' - 1), and the data rows from 1 through MySQL_CNT - 2. With MySQL_CNT = 5 the status
            ' is MySQL_REC(4), and rows 1 to 3 become M_BUMN_TB(0) to M_BUMN_TB(2), giving
            ' M_BUMN_CNT = 3. With MySQL_CNT = 2 the loop does not run.
            If MySQL_REC(MySQL_CNT - 1) = MySQL_OK Then
                For r As Integer = 1 To MySQL_CNT - 2
                    Dim strWROT() As String
                    strWROT = Split(MySQL_REC(r), "<" & ">")
                    ' The array grows by one per row and keeps its earlier entries. When no row is
                    ' read it is not resized and may still hold an older result, so callers must
                    ' bound their loops by M_BUMN_CNT, not by the array length.
                    ReDim Preserve M_BUMN_TB(i)
                    M_BUMN_TB(i).D0010 = CInt(strWROT(1))
                    M_BUMN_TB(i).D0020 = CInt(strWROT(2))
                    M_BUMN_TB(i).D0030 = strWROT(3)
                    M_BUMN_TB(i).D0035 = strWROT(4)
                    M_BUMN_TB(i).D0040 = strWROT(5)
                    M_BUMN_TB(i).D0050 = strWROT(6)
                    M_BUMN_TB(i).D0060 = strWROT(7)
                    M_BUMN_TB(i).D0070 = CInt(strWROT(8))
                    M_BUMN_TB(i).D0080 = CInt(strWROT(9))
                    M_BUMN_TB(i).D0090 = CInt(strWROT(10))
                    M_BUMN_TB(i).D0100 = CInt(strWROT(11))
                    M_BUMN_TB(i).D0110 = strWROT(12)
                    M_BUMN_TB(i).D0120 = strWROT(13)
                    M_BUMN_TB(i).D0130 = strWROT(14)
                    M_BUMN_TB(i).D0140 = strWROT(15)
                    M_BUMN_TB(i).D0150 = CInt(strWROT(16))
                    M_BUMN_TB(i).D0160 = CInt(strWROT(17))
                    i = i + 1
                Next
            End If
            ' This count is set even when the status is not OK, so that case returns True with a
            ' count of 0.
            M_BUMN_CNT = i
            M_BUMN_GETALL = True
        Catch ex As Exception
            Call ERROR_MESSAGE("", "M_BUMN_GETALL", ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Loads rows in the same way as M_BUMN_GETALL, into the same M_BUMN_TB and M_BUMN_CNT, so
    ''' either call replaces the other's result. An intBGRP of 0 returns every row of the chain, and
    ''' any other value keeps only rows whose D0020 equals it.
    ''' </summary>
    Public Function M_BUMN2_GETALL(Optional ByVal intBGRP As Integer = 0) As Boolean

        M_BUMN2_GETALL = False
        Try
            MySQL_MODE = "select"
            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "SELECT * FROM M_BUMN"
            MySQL_SQL = MySQL_SQL & " WHERE chain =  " & SYS_CHAIN_CODE
            If intBGRP <> 0 Then
                MySQL_SQL = MySQL_SQL & "   %a% D0020 = " & intBGRP
            End If
            MySQL_SQL = MySQL_SQL & " ORDER BY D0010"
            frm09OnRegiDB.ShowDialog()
            Dim i As Integer
            i = 0
            If MySQL_REC(MySQL_CNT - 1) = MySQL_OK Then
                For r As Integer = 1 To MySQL_CNT - 2
                    Dim strWROT() As String
                    strWROT = Split(MySQL_REC(r), "<" & ">")
                    ReDim Preserve M_BUMN_TB(i)
                    M_BUMN_TB(i).D0010 = CInt(strWROT(1))
                    M_BUMN_TB(i).D0020 = CInt(strWROT(2))
                    M_BUMN_TB(i).D0030 = strWROT(3)
                    M_BUMN_TB(i).D0035 = strWROT(4)
                    M_BUMN_TB(i).D0040 = strWROT(5)
                    M_BUMN_TB(i).D0050 = strWROT(6)
                    M_BUMN_TB(i).D0060 = strWROT(7)
                    M_BUMN_TB(i).D0070 = CInt(strWROT(8))
                    M_BUMN_TB(i).D0080 = CInt(strWROT(9))
                    M_BUMN_TB(i).D0090 = CInt(strWROT(10))
                    M_BUMN_TB(i).D0100 = CInt(strWROT(11))
                    M_BUMN_TB(i).D0110 = strWROT(12)
                    M_BUMN_TB(i).D0120 = strWROT(13)
                    M_BUMN_TB(i).D0130 = strWROT(14)
                    M_BUMN_TB(i).D0140 = strWROT(15)
                    M_BUMN_TB(i).D0150 = CInt(strWROT(16))
                    M_BUMN_TB(i).D0160 = CInt(strWROT(17))
                    i = i + 1
                Next
            End If
            M_BUMN_CNT = i
            M_BUMN2_GETALL = True
        Catch ex As Exception
            Call ERROR_MESSAGE("", "M_BUMN2_GETALL", ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Inserts the chain plus all seventeen M_BUMN fields, in the same order as the column list.
    ''' Numeric fields are written unquoted, and text fields are quoted after passing through
    ''' SQL_ESC.
    ''' </summary>
    Public Function M_BUMN_INS() As Boolean

        M_BUMN_INS = False
        Try
            MySQL_MODE = "insert"
            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "INSERT INTO M_BUMN"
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
            MySQL_SQL = MySQL_SQL & ",D0150"
            MySQL_SQL = MySQL_SQL & ",D0160"
            MySQL_SQL = MySQL_SQL & ")"
            MySQL_SQL = MySQL_SQL & " VALUES "
            MySQL_SQL = MySQL_SQL & "( " & SYS_CHAIN_CODE
            MySQL_SQL = MySQL_SQL & ", " & M_BUMN.D0010
            MySQL_SQL = MySQL_SQL & ", " & M_BUMN.D0020
            MySQL_SQL = MySQL_SQL & ",'" & SQL_ESC(M_BUMN.D0030) & "'"
            MySQL_SQL = MySQL_SQL & ",'" & SQL_ESC(M_BUMN.D0035) & "'"
            MySQL_SQL = MySQL_SQL & ",'" & SQL_ESC(M_BUMN.D0040) & "'"
            MySQL_SQL = MySQL_SQL & ",'" & SQL_ESC(M_BUMN.D0050) & "'"
            MySQL_SQL = MySQL_SQL & ",'" & SQL_ESC(M_BUMN.D0060) & "'"
            MySQL_SQL = MySQL_SQL & ", " & M_BUMN.D0070
            MySQL_SQL = MySQL_SQL & ", " & M_BUMN.D0080
            MySQL_SQL = MySQL_SQL & ", " & M_BUMN.D0090
            MySQL_SQL = MySQL_SQL & ", " & M_BUMN.D0100
            MySQL_SQL = MySQL_SQL & ",'" & SQL_ESC(M_BUMN.D0110) & "'"
            MySQL_SQL = MySQL_SQL & ",'" & SQL_ESC(M_BUMN.D0120) & "'"
            MySQL_SQL = MySQL_SQL & ",'" & SQL_ESC(M_BUMN.D0130) & "'"
            MySQL_SQL = MySQL_SQL & ",'" & SQL_ESC(M_BUMN.D0140) & "'"
            MySQL_SQL = MySQL_SQL & ", " & M_BUMN.D0150
            MySQL_SQL = MySQL_SQL & ", " & M_BUMN.D0160
            MySQL_SQL = MySQL_SQL & ")"
            frm09OnRegiDB.ShowDialog()
            ' The status is read from MySQL_REC(0), as for the other writes.
            If MySQL_REC(0) = MySQL_OK Then
                M_BUMN_INS = True
            Else
                M_BUMN_INS = False
            End If

        Catch ex As Exception
            Call ERROR_MESSAGE("", "M_BUMN_INS", ex.Message)
        End Try
    End Function
    '   Escapes a text value for use inside a quoted SQL literal
    Private Function SQL_ESC(ByVal strVALUE As String) As String
        ' Nothing is returned as is, not turned into an empty string. Backslashes and single
        ' quotes are both doubled, so a'b\c becomes a''b\\c. Neither replacement produces the
        ' other's character, so their order does not change the result.
        If strVALUE Is Nothing Then Return strVALUE
        Return Replace(Replace(strVALUE, "\", "\\"), "'", "''")
    End Function

End Module
