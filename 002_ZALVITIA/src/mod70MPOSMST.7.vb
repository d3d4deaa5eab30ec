Partial Module mod70MPOSMST

#Region "M_SIRE"
    ''' <summary>
    ''' Loads the M_SIRE row of the current SYS_CHAIN_CODE whose D0010 equals intSIRE into the
    ''' shared M_SIRE record. It returns True only when exactly one row came back. As in the other
    ''' database methods of this module, MySQL_MODE and MySQL_SQL must be set before frm09OnRegiDB
    ''' is shown, and the results are read from MySQL_REC and MySQL_CNT after it closes.
    ''' </summary>
    Public Function M_SIRE_GET(intSIRE As Integer) As Boolean
        Dim blnFLG As Boolean = False
        Try

            MySQL_MODE = "select"
            MySQL_SQL = ""
            MySQL_SQL += "SELECT * FROM M_SIRE"
            MySQL_SQL += " WHERE chain =  " & SYS_CHAIN_CODE
            MySQL_SQL += "   %a% D0010 =  " & intSIRE

            ' ShowDialog blocks until the dialog has run MySQL_SQL, so MySQL_REC and MySQL_CNT are
            ' only meaningful after it returns.
            frm09OnRegiDB.ShowDialog()

            ' Index 0 and the last index of MySQL_REC are not data rows, so 3 means exactly one
            ' row at index 1. With no match (2) or two matches (4), the method returns False and
            ' M_SIRE keeps its previous contents.
            If MySQL_CNT = 3 Then
                ' Each row is one string with fields separated by "<>". Element 0 is not copied,
                ' so fields are read from index 1 onward. A row with fewer than nine parts makes
                ' the indexing throw; the Catch reports it, and M_SIRE may be left partly
                ' overwritten.
                Dim mData() As String = Split(MySQL_REC(1), "<>")

                M_SIRE.D0010 = mData(1)
                M_SIRE.D0020 = mData(2)
                M_SIRE.D0030 = mData(3)
                M_SIRE.D0031 = mData(4)
                M_SIRE.D0032 = mData(5)
                M_SIRE.D0040 = mData(6)
                M_SIRE.D0041 = mData(7)
                M_SIRE.D0042 = mData(8)

                blnFLG = True
            End If

        Catch ex As Exception
            ' The exception is reported, not rethrown, so the caller only sees the False result.
            ERROR_MESSAGE("", "M_SIRE_GET", ex.Message)
        End Try
        Return blnFLG
        End Function

        ''' <summary>
        ''' Reloads every M_SIRE row of the current chain, ordered by D0010, into M_SIRE_TB and sets
        ''' M_SIRE_CNT to the number of rows copied.
        ''' </summary>
        Public Function M_SIRE_GETALL() As Boolean
            M_SIRE_GETALL = False
            Try

                MySQL_MODE = "select"
                MySQL_SQL = ""
                MySQL_SQL += "SELECT * FROM M_SIRE"
                MySQL_SQL += " WHERE chain =  " & SYS_CHAIN_CODE
                MySQL_SQL += " ORDER BY D0010"
                frm09OnRegiDB.ShowDialog()

                Dim W_INDEX As Integer = 0
                ' The last MySQL_REC entry holds the status and the rows sit at indexes 1 to
                ' MySQL_CNT - 2. For example, MySQL_CNT = 5 copies rows 1, 2 and 3 and sets
                ' M_SIRE_CNT = 3. If the status is not MySQL_OK, nothing is copied, M_SIRE_CNT
                ' becomes 0 and the function still returns True.
                If MySQL_REC(MySQL_CNT - 1) = MySQL_OK Then
                    For ii = 1 To MySQL_CNT - 2
                        Dim mData() As String = Split(MySQL_REC(ii), "<>")

                        ' The array grows by one slot per row, and Preserve keeps the rows already
                        ' copied. It is never shrunk, so after a smaller or empty result, old
                        ' entries can remain past M_SIRE_CNT. Loop to M_SIRE_CNT - 1, not to the
                        ' array's upper bound.
                        ReDim Preserve M_SIRE_TB(W_INDEX)
                        M_SIRE_TB(W_INDEX).D0010 = mData(1)
                        M_SIRE_TB(W_INDEX).D0020 = mData(2)
                        M_SIRE_TB(W_INDEX).D0030 = mData(3)
                        M_SIRE_TB(W_INDEX).D0031 = mData(4)
                        M_SIRE_TB(W_INDEX).D0032 = mData(5)
                        M_SIRE_TB(W_INDEX).D0040 = mData(6)
                        M_SIRE_TB(W_INDEX).D0041 = mData(7)
                        M_SIRE_TB(W_INDEX).D0042 = mData(8)
                        W_INDEX = W_INDEX + 1
                    Next
                End If
                M_SIRE_CNT = W_INDEX
                M_SIRE_GETALL = True

            Catch ex As Exception
                ERROR_MESSAGE("", "M_SIRE_GETALL", ex.Message)
            End Try

        End Function

        ''' <summary>
        ''' Inserts the shared M_SIRE record as a new row under SYS_CHAIN_CODE, so callers must fill
        ''' M_SIRE first. Success is read from MySQL_REC(0), not from the last entry as in the
        ''' select methods.
        ''' </summary>
        Public Function M_SIRE_INS() As Boolean
            M_SIRE_INS = False
            Try

                MySQL_MODE = "insert"

                MySQL_SQL = ""
                MySQL_SQL += "INSERT INTO M_SIRE"
                MySQL_SQL += "(chain"
                MySQL_SQL += ",D0010"
                MySQL_SQL += ",D0020"
                MySQL_SQL += ",D0030"
                MySQL_SQL += ",D0031"
                MySQL_SQL += ",D0032"
                MySQL_SQL += ",D0040"
                MySQL_SQL += ",D0041"
                MySQL_SQL += ",D0042"
                MySQL_SQL += ")"
                MySQL_SQL += " VALUES "
                MySQL_SQL += "( " & SYS_CHAIN_CODE
                MySQL_SQL += ", " & M_SIRE.D0010
                ' D0020 is the only quoted value. Each single quote in it is doubled, so ab'c is
                ' written as 'ab''c' and stays one literal. The other fields are written unquoted,
                ' as numbers.
                MySQL_SQL += ",'" & Replace(M_SIRE.D0020, "'", "''") & "'"
                MySQL_SQL += ", " & M_SIRE.D0030
                MySQL_SQL += ", " & M_SIRE.D0031
                MySQL_SQL += ", " & M_SIRE.D0032
                MySQL_SQL += ", " & M_SIRE.D0040
                MySQL_SQL += ", " & M_SIRE.D0041
                MySQL_SQL += ", " & M_SIRE.D0042
                MySQL_SQL += ")"

                frm09OnRegiDB.ShowDialog()

                If MySQL_REC(0) = MySQL_OK Then
                    M_SIRE_INS = True
                End If

            Catch ex As Exception
                ERROR_MESSAGE("", "M_SIRE_INS", ex.Message)
            End Try
        End Function

        ''' <summary>
        ''' Rewrites every column except the key of the row matched by chain and M_SIRE.D0010. D0010
        ''' itself is never changed here; a new key needs a delete followed by an insert.
        ''' </summary>
        Public Function M_SIRE_UPD() As Boolean
            M_SIRE_UPD = False
            Try

                MySQL_MODE = "update"
                MySQL_SQL = ""
                MySQL_SQL += "UPDATE M_SIRE"
                MySQL_SQL += "   SET D0020 = '" & Replace(M_SIRE.D0020, "'", "''") & "'"
                MySQL_SQL += "     , D0030 =  " & M_SIRE.D0030
                MySQL_SQL += "     , D0031 =  " & M_SIRE.D0031
                MySQL_SQL += "     , D0032 =  " & M_SIRE.D0032
                MySQL_SQL += "     , D0040 =  " & M_SIRE.D0040
                MySQL_SQL += "     , D0041 =  " & M_SIRE.D0041
                MySQL_SQL += "     , D0042 =  " & M_SIRE.D0042
                MySQL_SQL += " WHERE chain =  " & SYS_CHAIN_CODE
                MySQL_SQL += "   %a% D0010 =  " & M_SIRE.D0010
                frm09OnRegiDB.ShowDialog()

                If MySQL_REC(0) = MySQL_OK Then
                    M_SIRE_UPD = True
                End If

            Catch ex As Exception
                ERROR_MESSAGE("", "M_SIRE_UPD", ex.Message)
            End Try
        End Function

        ''' <summary>
        ''' Deletes the row of the current chain whose D0010 equals M_SIRE.D0010. The other M_SIRE
        ''' fields are ignored, so only D0010 needs to be set before the call.
        ''' </summary>
        Public Function M_SIRE_DEL() As Boolean
            M_SIRE_DEL = False
            Try
                MySQL_MODE = "delete"
                MySQL_SQL = ""
                MySQL_SQL += "DELETE FROM M_SIRE"
                MySQL_SQL += " WHERE chain = " & SYS_CHAIN_CODE
                MySQL_SQL += "   %a% D0010 = " & M_SIRE.D0010
                frm09OnRegiDB.ShowDialog()

                If MySQL_REC(0) = MySQL_OK Then
                    M_SIRE_DEL = True
                End If

            Catch ex As Exception
                ERROR_MESSAGE("", "M_SIRE_DEL", ex.Message)
            End Try
        End Function
#End Region

#Region "M_TENP"
    ''' <summary>
    ''' Works the same way as M_SIRE_GET, but fills the five fields of M_TENP. MySQL_CNT = 3 again
    ''' means exactly one matching row.
    ''' </summary>
    Public Function M_TENP_GET(intTENPO As Integer) As Boolean
        Dim blnFLG As Boolean = False
        Try

            MySQL_MODE = "select"
            MySQL_SQL = ""
            MySQL_SQL += "SELECT * FROM M_TENP"
            MySQL_SQL += " WHERE chain =  " & SYS_CHAIN_CODE
            MySQL_SQL += "   %a% D0010 =  " & intTENPO

            frm09OnRegiDB.ShowDialog()

            If MySQL_CNT = 3 Then
                Dim mData() As String = Split(MySQL_REC(1), "<>")

                M_TENP.D0010 = mData(1)
                M_TENP.D0020 = mData(2)
                M_TENP.D0030 = mData(3)
                M_TENP.D0040 = mData(4)
                M_TENP.D0050 = mData(5)

                blnFLG = True
            End If

        Catch ex As Exception
            ERROR_MESSAGE("", "M_TENP_GET", ex.Message)
        End Try
        Return blnFLG
    End Function

    ''' <summary>
    ''' Loads M_TENP rows of the current chain into M_TENP_TB and sets M_TENP_CNT. With intTENBAN =
    ''' 0 (the default), all rows are loaded. Any other value keeps only the rows whose D0010 equals
    ''' it; for example, 12 loads just the rows keyed 12.
    ''' </summary>
    Public Function M_TENP_GETALL(Optional intTENBAN As Integer = 0) As Boolean
        Dim blnFLG As Boolean = False
        Try

            MySQL_MODE = "select"
            MySQL_SQL = ""
            MySQL_SQL += "SELECT * FROM M_TENP"
            MySQL_SQL += " WHERE chain =  " & SYS_CHAIN_CODE
            MySQL_SQL += "   %a% chain =  " & SYS_CHAIN_CODE
            If intTENBAN <> 0 Then MySQL_SQL += "   %a% D0010 =  " & intTENBAN
            MySQL_SQL += " ORDER BY D0010"


            frm09OnRegiDB.ShowDialog()

            Dim W_INDEX As Integer = 0
            ' The status is in the last entry and the rows lie between it and index 0, as in
            ' M_SIRE_GETALL. A failed select leaves M_TENP_CNT = 0 but still returns True.
            If MySQL_REC(MySQL_CNT - 1) = MySQL_OK Then
                For ii = 1 To MySQL_CNT - 2
                    Dim mData() As String = Split(MySQL_REC(ii), "<>")

                    ' Like M_SIRE_TB, this array only grows, so read it only up to M_TENP_CNT - 1.
                    ReDim Preserve M_TENP_TB(W_INDEX)
                    M_TENP_TB(W_INDEX).D0010 = mData(1)
                    M_TENP_TB(W_INDEX).D0020 = mData(2)
                    M_TENP_TB(W_INDEX).D0030 = mData(3)
                    M_TENP_TB(W_INDEX).D0040 = mData(4)
                    M_TENP_TB(W_INDEX).D0050 = mData(5)

                    W_INDEX += 1
                Next
            End If
            M_TENP_CNT = W_INDEX

            blnFLG = True

        Catch ex As Exception
            ERROR_MESSAGE("", "M_TENP_GETALL", ex.Message)
        End Try
        Return blnFLG
    End Function

    ''' <summary>
    ''' Inserts M_TENP as a new row of the current chain. D0020, D0030 and D0050 are text, quoted
    ''' with their single quotes doubled; D0010 and D0040 go in unquoted as numbers.
    ''' </summary>
    Public Function M_TENP_INS() As Boolean
        Dim blnFLG As Boolean = False
        Try
            MySQL_MODE = "insert"
            MySQL_SQL = ""
            MySQL_SQL += "INSERT INTO M_TENP"
            MySQL_SQL += "(chain"
            MySQL_SQL += ",D0010"
            MySQL_SQL += ",D0020"
            MySQL_SQL += ",D0030"
            MySQL_SQL += ",D0040"
            MySQL_SQL += ",D0050"
            MySQL_SQL += ")"
            MySQL_SQL += " VALUES "
            MySQL_SQL += "( " & SYS_CHAIN_CODE
            MySQL_SQL += ", " & M_TENP.D0010
            MySQL_SQL += ",'" & Replace(M_TENP.D0020, "'", "''") & "'"
            MySQL_SQL += ",'" & Replace(M_TENP.D0030, "'", "''") & "'"
            MySQL_SQL += ", " & M_TENP.D0040
            MySQL_SQL += ",'" & Replace(M_TENP.D0050, "'", "''") & "'"
            MySQL_SQL += ")"

            frm09OnRegiDB.ShowDialog()

            If MySQL_REC(0) = MySQL_OK Then
                blnFLG = True
            End If

        Catch ex As Exception
            ERROR_MESSAGE("", "M_TENP_INS", ex.Message)
        End Try
        Return blnFLG
    End Function

    ''' <summary>
    ''' Updates the M_TENP row keyed by chain and D0010 with the other four fields; the key is not
    ''' changed.
    ''' </summary>
    Public Function M_TENP_UPD() As Boolean
        Dim blnFLG As Boolean = False
        Try
            MySQL_MODE = "update"
            MySQL_SQL = ""
            MySQL_SQL += "UPDATE M_TENP"
            MySQL_SQL += "   SET D0020 = '" & Replace(M_TENP.D0020, "'", "''") & "'"
            MySQL_SQL += "     , D0030 = '" & Replace(M_TENP.D0030, "'", "''") & "'"
            MySQL_SQL += "     , D0040 =  " & M_TENP.D0040
            MySQL_SQL += "     , D0050 = '" & Replace(M_TENP.D0050, "'", "''") & "'"
            MySQL_SQL += " WHERE chain =  " & SYS_CHAIN_CODE
            MySQL_SQL += "   %a% D0010 =  " & M_TENP.D0010

            frm09OnRegiDB.ShowDialog()

            If MySQL_REC(0) = MySQL_OK Then
                blnFLG = True
            End If

        Catch ex As Exception
            ERROR_MESSAGE("", "M_TENP_UPD", ex.Message)
        End Try
        Return blnFLG
    End Function

    Public Function M_TENP_DEL() As Boolean
        Dim blnFLG As Boolean = False
        Try
            ' The whole DELETE is built in one string before it is handed to MySQL_SQL. Only the
            ' chain and M_TENP.D0010 select the row.
            Dim strSQL As String = "DELETE FROM M_TENP WHERE chain = " & SYS_CHAIN_CODE & " %a% D0010 = " & M_TENP.D0010
            MySQL_MODE = "delete"
            MySQL_SQL = strSQL

            frm09OnRegiDB.ShowDialog()

            If MySQL_REC(0) = MySQL_OK Then
                blnFLG = True
            End If
        Catch ex As Exception
            ERROR_MESSAGE("", "M_TENP_DEL", ex.Message)
        End Try
        Return blnFLG
    End Function
#End Region

#Region "M_YSAN"
    Public Function M_YSAN_GET_NENDO() As Boolean
        Dim blnFLG As Boolean = False

        Return blnFLG
    End Function


    Public Function M_YSAN_GETALL(intNENDO As Integer) As Boolean
        Dim blnFLG As Boolean = False

        Return blnFLG
    End Function
    Public Function M_YSAN_GET(strNENGETSU As String) As Boolean
        Dim blnFLG As Boolean = False

        Return blnFLG
    End Function

    Public Function M_YSAN_GET_NEN() As Boolean
        Dim blnFLG As Boolean = False

        Return blnFLG
    End Function


    Public Function M_YSAN_GET_TSUKI(intNEN As String) As Boolean
        Dim blnFLG As Boolean
        Try

        Catch ex As Exception
            ERROR_MESSAGE("", "M_YSAN_GET_TSUKI", ex.ToString)
        End Try
        Return blnFLG
    End Function

    ''' <summary>
    ''' Replaces the M_YSAN rows whose D0010 equals intNENDO. It first deletes them all, then
    ''' inserts M_YSAN_TB(0) through M_YSAN_TB(11). M_YSAN_TB must hold at least twelve entries
    ''' beforehand, otherwise the index throws and the Catch makes the result False.
    ''' </summary>
    Public Function M_YSAN_INS(intNENDO As Integer) As Boolean
        Dim blnFLG As Boolean = False
        Try
            Dim strSQL As String = "DELETE FROM M_YSAN WHERE D0010 = " & intNENDO
            MySQL_MODE = "delete"
            MySQL_SQL = strSQL
            frm09OnRegiDB.ShowDialog()
            ' Exit Try jumps past blnFLG = True, so a failed delete returns False before any
            ' insert is sent.
            If MySQL_REC(0) <> MySQL_OK Then Exit Try

            ' The mode is set once, before the loop; each pass only replaces MySQL_SQL before the
            ' dialog runs it.
            MySQL_MODE = "insert"
            Dim ii As Integer = 0
            While ii <= 11
                strSQL = ""
                strSQL += "INSERT INTO M_YSAN"
                strSQL += "(D0010"
                strSQL += ",D0020"
                strSQL += ",D0030"
                strSQL += ",D0040"
                strSQL += ",D0050"
                strSQL += ",D0060"
                strSQL += ",D0070"
                strSQL += ",D0080"
                strSQL += ",D0090"
                strSQL += ",D0100"
                strSQL += ",D0110"
                strSQL += ",D0120"
                strSQL += ",D0130"
                strSQL += ")"
                strSQL += " VALUES "
                ' D0010 comes from the parameter, not from the table entry, so every inserted row
                ' gets intNENDO whatever M_YSAN_TB(ii).D0010 holds.
                strSQL += "( " & intNENDO
                strSQL += ", " & M_YSAN_TB(ii).D0020
                strSQL += ",'" & M_YSAN_TB(ii).D0030 & "'"
                strSQL += ", " & M_YSAN_TB(ii).D0040
                strSQL += ", " & M_YSAN_TB(ii).D0050
                strSQL += ", " & M_YSAN_TB(ii).D0060
                strSQL += ", " & M_YSAN_TB(ii).D0070
                strSQL += ", " & M_YSAN_TB(ii).D0080
                strSQL += ", " & M_YSAN_TB(ii).D0090
                strSQL += ", " & M_YSAN_TB(ii).D0100
                strSQL += ", " & M_YSAN_TB(ii).D0110
                strSQL += ", " & M_YSAN_TB(ii).D0120
                strSQL += ", " & M_YSAN_TB(ii).D0130
                strSQL += ")"
                MySQL_SQL = strSQL
                frm09OnRegiDB.ShowDialog()
                ' A failed insert stops the loop at once. This method sends no undo for the delete
                ' or the earlier inserts; a failure at ii = 5 comes after rows 0 to 4 were already
                ' sent.
                If MySQL_REC(0) <> MySQL_OK Then Exit Try

                ii += 1
            End While
            blnFLG = True

        Catch ex As Exception
            ERROR_MESSAGE("", "M_YSAN_INS", ex.Message)
        End Try
        Return blnFLG
    End Function
    ''' <summary>
    ''' Updates one M_YSAN row, found by D0010 and D0020 of the shared M_YSAN record, with its
    ''' remaining eleven fields. Unlike the M_SIRE and M_TENP methods, there is no chain condition.
    ''' Only D0030 is quoted, with its single quotes doubled.
    ''' </summary>
    Public Function M_YSAN_UPD() As Boolean
        Dim blnFLG As Boolean = False
        Try
            Dim strSQL As String = ""
            strSQL += "UPDATE M_YSAN"
            strSQL += "   SET D0030 = '" & Replace(M_YSAN.D0030, "'", "''") & "'"
            strSQL += "     , D0040 =  " & M_YSAN.D0040
            strSQL += "     , D0050 =  " & M_YSAN.D0050
            strSQL += "     , D0060 =  " & M_YSAN.D0060
            strSQL += "     , D0070 =  " & M_YSAN.D0070
            strSQL += "     , D0080 =  " & M_YSAN.D0080
            strSQL += "     , D0090 =  " & M_YSAN.D0090
            strSQL += "     , D0100 =  " & M_YSAN.D0100
            strSQL += "     , D0110 =  " & M_YSAN.D0110
            strSQL += "     , D0120 =  " & M_YSAN.D0120
            strSQL += "     , D0130 =  " & M_YSAN.D0130
            strSQL += " WHERE D0010 =  " & M_YSAN.D0010
            strSQL += "   AND D0020 =  " & M_YSAN.D0020
            MySQL_MODE = "update"
            MySQL_SQL = strSQL

            frm09OnRegiDB.ShowDialog()

            If MySQL_REC(0) = MySQL_OK Then
                blnFLG = True
            End If

        Catch ex As Exception
            ERROR_MESSAGE("", "M_YSAN_UPD", ex.Message)
        End Try
        Return blnFLG
    End Function
#End Region

End Module
