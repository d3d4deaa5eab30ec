' Builds SQL text for the M_BRU2, M_BRU3 and M_ITEM tables and runs it through frm09OnRegiDB,
' passing input and output in module-level variables rather than parameters. Each method sets
' MySQL_MODE and MySQL_SQL, shows the frm09OnRegiDB dialog, then reads the status and rows from
' MySQL_REC, so those globals must be set just before ShowDialog and read just after it. Writes
' take their values from the M_BRU2 and M_BRU3 records. Reads fill M_BRU3, M_BRU3_TB, W_ITEM_TB,
' M_ITEM_TB, M_ITEM or W_ITEM. Every statement is limited to SYS_CHAIN_CODE, and every item lookup
' goes through M_ITEM_GETALL with a condition suffix.
Partial Module mod70MPOSMST

    ''' <summary>
    ''' Inserts the record held in M_BRU2 under the current chain. It returns True only when the
    ''' first MySQL_REC entry equals MySQL_OK. Exceptions are reported through ERROR_MESSAGE and
    ''' leave the result False.
    ''' </summary>
    Public Function M_BRU2_INS() As Boolean
        M_BRU2_INS = False
        Try
            MySQL_MODE = "insert"
            MySQL_SQL = ""
            MySQL_SQL += "INSERT INTO M_BRU2"
            MySQL_SQL += "(chain"
            MySQL_SQL += ",D0010"
            MySQL_SQL += ",D0020"
            MySQL_SQL += ",D0030"
            MySQL_SQL += ")"
            MySQL_SQL += " VALUES "
            ' Numeric fields are joined without quotes. D0030 is the only quoted text value, and
            ' Replace doubles its single quotes so an apostrophe stays inside the literal.
            MySQL_SQL += "( " & SYS_CHAIN_CODE
            MySQL_SQL += ", " & M_BRU2.D0010
            MySQL_SQL += ", " & M_BRU2.D0020
            MySQL_SQL += ",'" & Replace(M_BRU2.D0030, "'", "''") & "'"
            MySQL_SQL += ")"
            frm09OnRegiDB.ShowDialog()
            If MySQL_REC(0) = MySQL_OK Then
                M_BRU2_INS = True
            End If
        Catch ex As Exception
            ERROR_MESSAGE("", "M_BRU2_INS", ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Changes only D0030. The row is found by chain, D0010 and D0020, so those key fields in
    ''' M_BRU2 must already hold the existing row's values.
    ''' </summary>
    Public Function M_BRU2_UPD() As Boolean
        M_BRU2_UPD = False
        Try
            MySQL_MODE = "update"
            MySQL_SQL = ""
            MySQL_SQL += "UPDATE M_BRU2"
            MySQL_SQL += "   SET D0030 = '" & Replace(M_BRU2.D0030, "'", "''") & "'"

            ' The key conditions are joined with the %a% token, in the same form every WHERE
            ' clause in this module uses.
            MySQL_SQL += " WHERE chain =  " & SYS_CHAIN_CODE
            MySQL_SQL += "   %a% D0010 =  " & M_BRU2.D0010
            MySQL_SQL += "   %a% D0020 =  " & M_BRU2.D0020

            frm09OnRegiDB.ShowDialog()
            If MySQL_REC(0) = MySQL_OK Then
                M_BRU2_UPD = True
            End If
        Catch ex As Exception
            ERROR_MESSAGE("", "M_BRU2_UPD", ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Deletes by the same three keys that M_BRU2_UPD matches on. Success is judged by
    ''' MySQL_REC(0), as for the other writes.
    ''' </summary>
    Public Function M_BRU2_DEL() As Boolean
        M_BRU2_DEL = False
        Try
            MySQL_MODE = "delete"
            MySQL_SQL = ""
            MySQL_SQL += "DELETE FROM M_BRU2"
            MySQL_SQL += " WHERE chain =  " & SYS_CHAIN_CODE
            MySQL_SQL += "   %a% D0010 =  " & M_BRU2.D0010
            MySQL_SQL += "   %a% D0020 =  " & M_BRU2.D0020

            frm09OnRegiDB.ShowDialog()
            If MySQL_REC(0) = MySQL_OK Then
                M_BRU2_DEL = True
            End If
        Catch ex As Exception
            ERROR_MESSAGE("", "M_BRU2_DEL", ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Reads one M_BRU3 row into M_BRU3. For this single-row read the status is at MySQL_REC(2) and
    ''' the row text at MySQL_REC(1), unlike the list reads, which find the status at the last
    ''' index.
    ''' </summary>
    Public Function M_BRU3_GET(intBRUI As Integer, intBRU2 As Integer, intBRU3 As Integer) As Boolean
        M_BRU3_GET = False
        Try
            MySQL_MODE = "select"
            MySQL_SQL = ""
            MySQL_SQL += "SELECT * FROM M_BRU3"
            MySQL_SQL += " WHERE chain =  " & SYS_CHAIN_CODE
            MySQL_SQL += "   %a% D0010 =  " & intBRUI
            MySQL_SQL += "   %a% D0020 =  " & intBRU2
            MySQL_SQL += "   %a% D0030 =  " & intBRU3
            frm09OnRegiDB.ShowDialog()
            If MySQL_REC(2) = MySQL_OK Then
                ' Fields are separated by "<>". Index 0 is skipped, so D0010 comes from D(1). The
                ' first three fields go through CInt, so a non-numeric value throws and is
                ' reported by the Catch.
                Dim D As String() = Split(MySQL_REC(1), "<>")
                M_BRU3.D0010 = CInt(D(1))
                M_BRU3.D0020 = CInt(D(2))
                M_BRU3.D0030 = CInt(D(3))
                M_BRU3.D0040 = D(4)
                M_BRU3_GET = True
            End If
        Catch ex As Exception
            ERROR_MESSAGE("", "M_BRU3_GET", ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Loads every D0030 entry under one D0010/D0020 pair into M_BRU3_TB, sorted by key, and sets
    ''' M_BRU3_CNT.
    ''' </summary>
    Public Function M_BRU3_GETALL(strBRUI As Integer, intBRU2 As Integer) As Boolean
        M_BRU3_GETALL = False
        Try
            MySQL_MODE = "select"
            MySQL_SQL = ""
            MySQL_SQL += "SELECT * FROM M_BRU3"
            MySQL_SQL += " WHERE chain =  " & SYS_CHAIN_CODE
            MySQL_SQL += "   %a% D0010 =  " & strBRUI
            MySQL_SQL += "   %a% D0020 =  " & intBRU2
            MySQL_SQL += " ORDER BY D0010, D0020, D0030"
            frm09OnRegiDB.ShowDialog()
            Dim idx As Integer = 0
            ' With MySQL_CNT = 5, the status is read from MySQL_REC(4) and rows 1 to 3 are parsed.
            ' Index 0 is never read as a row.
            If MySQL_REC(MySQL_CNT - 1) = MySQL_OK Then
                For R = 1 To MySQL_CNT - 2
                    Dim D As String() = Split(MySQL_REC(R), "<>")
                    ' ReDim Preserve grows the array one slot per row. When no rows come back, it
                    ' is left as it was, so callers must go by M_BRU3_CNT rather than the array
                    ' length.
                    ReDim Preserve M_BRU3_TB(idx)
                    M_BRU3_TB(idx).D0010 = CInt(D(1))
                    M_BRU3_TB(idx).D0020 = CInt(D(2))
                    M_BRU3_TB(idx).D0030 = CInt(D(3))
                    M_BRU3_TB(idx).D0040 = D(4)
                    idx += 1
                Next
            End If
            M_BRU3_CNT = idx
            ' Returns True even when the status is not MySQL_OK. In that case M_BRU3_CNT is 0, so
            ' only an exception makes this method return False.
            M_BRU3_GETALL = True
        Catch ex As Exception
            ERROR_MESSAGE("", "M_BRU3_GETALL", ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Inserts M_BRU3 with its three numeric keys and the quoted, apostrophe-doubled D0040.
    ''' </summary>
    Public Function M_BRU3_INS() As Boolean
        M_BRU3_INS = False
        Try
            MySQL_MODE = "insert"
            MySQL_SQL = ""
            MySQL_SQL += "INSERT INTO M_BRU3"
            MySQL_SQL += "(chain"
            MySQL_SQL += ",D0010"
            MySQL_SQL += ",D0020"
            MySQL_SQL += ",D0030"
            MySQL_SQL += ",D0040"
            MySQL_SQL += ")"
            MySQL_SQL += " VALUES "
            MySQL_SQL += "( " & SYS_CHAIN_CODE
            MySQL_SQL += ", " & M_BRU3.D0010
            MySQL_SQL += ", " & M_BRU3.D0020
            MySQL_SQL += ", " & M_BRU3.D0030
            MySQL_SQL += ",'" & Replace(M_BRU3.D0040, "'", "''") & "'"
            MySQL_SQL += ")"
            frm09OnRegiDB.ShowDialog()
            If MySQL_REC(0) = MySQL_OK Then
                M_BRU3_INS = True
            End If
        Catch ex As Exception
            ERROR_MESSAGE("", "M_BRU3_INS", ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Rewrites only D0040 of the row found by chain plus the three keys taken from M_BRU3.
    ''' </summary>
    Public Function M_BRU3_UPD() As Boolean
        M_BRU3_UPD = False
        Try
            MySQL_MODE = "update"
            MySQL_SQL = ""
            MySQL_SQL += "UPDATE M_BRU3"
            MySQL_SQL += "   SET D0040 = '" & Replace(M_BRU3.D0040, "'", "''") & "'"
            MySQL_SQL += " WHERE chain =  " & SYS_CHAIN_CODE
            MySQL_SQL += "   %a% D0010 =  " & M_BRU3.D0010
            MySQL_SQL += "   %a% D0020 =  " & M_BRU3.D0020
            MySQL_SQL += "   %a% D0030 =  " & M_BRU3.D0030
            frm09OnRegiDB.ShowDialog()
            If MySQL_REC(0) = MySQL_OK Then
                M_BRU3_UPD = True
            End If
        Catch ex As Exception
            ERROR_MESSAGE("", "M_BRU3_UPD", ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Removes the single M_BRU3 row found by the same four-column key that M_BRU3_UPD uses.
    ''' </summary>
    Public Function M_BRU3_DEL() As Boolean
        M_BRU3_DEL = False
        Try
            MySQL_MODE = "delete"
            MySQL_SQL = ""
            MySQL_SQL += "DELETE FROM M_BRU3"
            MySQL_SQL += " WHERE chain =  " & SYS_CHAIN_CODE
            MySQL_SQL += "   %a% D0010 =  " & M_BRU3.D0010
            MySQL_SQL += "   %a% D0020 =  " & M_BRU3.D0020
            MySQL_SQL += "   %a% D0030 =  " & M_BRU3.D0030

            frm09OnRegiDB.ShowDialog()
            If MySQL_REC(0) = MySQL_OK Then
                M_BRU3_DEL = True
            End If
        Catch ex As Exception
            ERROR_MESSAGE("", "M_BRU3_DEL", ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Runs M_ITEM_GETALL filtered on D0070 and copies its rows from W_ITEM_TB into M_ITEM_TB. If
    ''' the query fails, GoTo BYE skips the copy and leaves M_ITEM_TB and M_ITEM_CNT unchanged.
    ''' </summary>
    Public Function M_ITEM_GET_BRUI(intBRUI As Int16) As Boolean
        M_ITEM_GET_BRUI = False
        Try
            If M_ITEM_GETALL(" %a% D0070 = " & intBRUI) = False Then GoTo BYE
            ' ReDim gives W_ITEM_CNT + 1 slots. With 3 rows, indices 0 to 3 exist, 0 to 2 are
            ' filled and 3 stays empty, so M_ITEM_CNT, not the array length, gives the row count.
            ReDim M_ITEM_TB(W_ITEM_CNT)
            For I As Int16 = 0 To W_ITEM_CNT - 1
                M_ITEM_TB(I) = W_ITEM_TB(I)
            Next
            M_ITEM_CNT = W_ITEM_CNT
            M_ITEM_GET_BRUI = True
        Catch ex As Exception
            ERROR_MESSAGE("", "M_ITEM_GET_BRUI", ex.Message)
        End Try
BYE:
    End Function

    ''' <summary>
    ''' Shared reader for M_ITEM. strJYOKEN is appended straight after the chain value, so it must
    ''' start with a space and the %a% token. Any ORDER BY must come at the end of it.
    ''' </summary>
    Public Function M_ITEM_GETALL(strJYOKEN As String) As Boolean
        M_ITEM_GETALL = False
        Try
            MySQL_MODE = "select"
            MySQL_SQL = ""
            MySQL_SQL = "SELECT * FROM M_ITEM"
            MySQL_SQL += " WHERE chain = " & SYS_CHAIN_CODE & strJYOKEN
            frm09OnRegiDB.ShowDialog()
            Dim I As Int16
            Dim idx As Integer = 0
            ' Uses the same layout as M_BRU3_GETALL: the status is at the last index and the rows
            ' sit between the first and last entries.
            If MySQL_REC(MySQL_CNT - 1) = MySQL_OK Then
                For I = 1 To MySQL_CNT - 2
                    Dim D As String() = Split(MySQL_REC(I), "<>")
                    ReDim Preserve W_ITEM_TB(idx)
                    ' The fields are copied as text in column order, D(1) to D(29). D0075, D0076
                    ' and D0078 come between D0070 and D0080, so adding a column shifts every
                    ' later index.
                    W_ITEM_TB(idx).D0010 = D(1)
                    W_ITEM_TB(idx).D0020 = D(2)
                    W_ITEM_TB(idx).D0030 = D(3)
                    W_ITEM_TB(idx).D0040 = D(4)
                    W_ITEM_TB(idx).D0050 = D(5)
                    W_ITEM_TB(idx).D0060 = D(6)
                    W_ITEM_TB(idx).D0070 = D(7)
                    W_ITEM_TB(idx).D0075 = D(8)
                    W_ITEM_TB(idx).D0076 = D(9)
                    W_ITEM_TB(idx).D0078 = D(10)
                    W_ITEM_TB(idx).D0080 = D(11)
                    W_ITEM_TB(idx).D0090 = D(12)
                    W_ITEM_TB(idx).D0100 = D(13)
                    W_ITEM_TB(idx).D0110 = D(14)
                    W_ITEM_TB(idx).D0120 = D(15)
                    W_ITEM_TB(idx).D0130 = D(16)
                    W_ITEM_TB(idx).D0140 = D(17)
                    W_ITEM_TB(idx).D0150 = D(18)
                    W_ITEM_TB(idx).D0160 = D(19)
                    W_ITEM_TB(idx).D0170 = D(20)
                    W_ITEM_TB(idx).D0180 = D(21)
                    W_ITEM_TB(idx).D0190 = D(22)
                    W_ITEM_TB(idx).D0200 = D(23)
                    W_ITEM_TB(idx).D0210 = D(24)
                    W_ITEM_TB(idx).D0220 = D(25)
                    W_ITEM_TB(idx).D0230 = D(26)
                    W_ITEM_TB(idx).D0240 = D(27)
                    W_ITEM_TB(idx).D0250 = D(28)
                    W_ITEM_TB(idx).D0260 = D(29)
                    idx += 1
                Next
            End If
            ' W_ITEM_CNT is set even when nothing was read, so a stale W_ITEM_TB beyond this count
            ' must be ignored.
            W_ITEM_CNT = idx
            M_ITEM_GETALL = True
        Catch ex As Exception
            ERROR_MESSAGE("", "M_ITEM_GET", ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Finds items whose D0040 starts with strKANA, sorted by D0040. The trailing % in the LIKE
    ''' pattern makes this a prefix match, and an empty strKANA matches every item in the chain.
    ''' </summary>
    Public Function M_ITEM_GET_KANA(strKANA As String) As Boolean
        M_ITEM_GET_KANA = False
        Try
            If M_ITEM_GETALL(" %a% D0040 LIKE '" & Replace(strKANA, "'", "''") & "%' ORDER BY D0040") = False Then GoTo BYE
            ReDim M_ITEM_TB(W_ITEM_CNT)

            For I As Int16 = 0 To W_ITEM_CNT - 1
                M_ITEM_TB(I) = W_ITEM_TB(I)
            Next
            M_ITEM_CNT = W_ITEM_CNT
            M_ITEM_GET_KANA = True
        Catch ex As Exception
            ERROR_MESSAGE("", "M_ITEM_GET_KANA", ex.Message)
        End Try
BYE:
    End Function

    ''' <summary>
    ''' Works like M_ITEM_GET_BRUI, but also sorts the result by D0010 before copying it into
    ''' M_ITEM_TB.
    ''' </summary>
    Public Function M_ITEM_GET_BUMON(strBUMON As Integer) As Boolean
        M_ITEM_GET_BUMON = False
        Try
            If M_ITEM_GETALL(" %a% D0070 = " & strBUMON & " ORDER BY D0010") = False Then GoTo BYE
            ReDim M_ITEM_TB(W_ITEM_CNT)

            For I As Int16 = 0 To W_ITEM_CNT - 1
                M_ITEM_TB(I) = W_ITEM_TB(I)
            Next
            M_ITEM_CNT = W_ITEM_CNT
            M_ITEM_GET_BUMON = True
        Catch ex As Exception
            ERROR_MESSAGE("", "M_ITEM_GET_BUMON", ex.Message)
        End Try
BYE:
    End Function

    ''' <summary>
    ''' Looks up one item by D0010 and puts it in M_ITEM. It returns False when the query fails or
    ''' matches nothing. If several rows match, only the first is kept.
    ''' </summary>
    Public Function M_ITEM_GET(strJANCODE As String) As Boolean
        M_ITEM_GET = False
        Try
            If M_ITEM_GETALL(" %a% D0010 = '" & Replace(strJANCODE, "'", "''") & "'") = False Then GoTo BYE
            If W_ITEM_CNT = 0 Then GoTo BYE
            M_ITEM = W_ITEM_TB(0)
            M_ITEM_GET = True
        Catch ex As Exception
            ERROR_MESSAGE("", "M_ITEM_GET", ex.Message)
        End Try
BYE:
    End Function

    ''' <summary>
    ''' Performs the same lookup as M_ITEM_GET but stores the row in W_ITEM, leaving M_ITEM as it
    ''' was. This lets a second item be fetched without overwriting the first.
    ''' </summary>
    Public Function M_ITEM_GET2(strJANCODE As String) As Boolean
        M_ITEM_GET2 = False
        Try
            If M_ITEM_GETALL(" %a% D0010 = '" & Replace(strJANCODE, "'", "''") & "'") = False Then GoTo BYE
            If W_ITEM_CNT = 0 Then GoTo BYE
            W_ITEM = W_ITEM_TB(0)
            M_ITEM_GET2 = True
        Catch ex As Exception
            ERROR_MESSAGE("", "M_ITEM_GET2", ex.Message)
        End Try
BYE:
    End Function

End Module
