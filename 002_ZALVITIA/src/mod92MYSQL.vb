Option Strict Off
Option Explicit On


Module mod92MYSQL

    ''' <summary>
    ''' Escapes a value that the callers place between single quotes: backslashes are doubled first,
    ''' then each quote is doubled, so O'Neil\x becomes O''Neil\\x. Numeric values are concatenated
    ''' into the SQL without passing through here.
    ''' </summary>
    Private Function SQL_ESC(ByVal strVALUE As String) As String
        Return Replace(Replace(strVALUE, "\", "\\"), "'", "''")
    End Function

#Region "ONPHRマスタ"
    ''' <summary>
    ''' Status shared by M_ONPHRUSR_GET and M_ONREGIUSR_GET. Both set it to 9 on entry and change it
    ''' to 0 once the reply shows the query ran, so a caller can tell "no matching row" (False with
    ''' 0) from a failed query (False with 9).
    ''' </summary>
    Public ONPHRDB_RET As Integer
    Structure M_ONPHRUSR_REC
        Dim USERID As Integer   'USER_ID
        Dim USERID2 As Integer   'USER_ID2
        Dim MACADDR As String   'MACアドレス
        Dim CHAIN As Integer   'チェーンコード
        Dim PCNAME As String   'PC名
        Dim LOGINDATE As String   '起動日
        Dim UPDKBN As String   '更新区分
        Dim OUTPRT As String   '帳票用プリンタ名
        Dim OUTDIR As String   '出力フォルダ
        Dim PASSWD As String   'パスワード
        Dim KYOKA As String   '許可
        Dim MAILADR As String   'メールアドレス
    End Structure
    ''' <summary>
    ''' Holds the current user row. M_ONPHRUSR_GET fills it, the insert and update functions read
    ''' it, and its CHAIN selects the chain for every result query in this module.
    ''' </summary>
    Public M_ONPHRUSR As M_ONPHRUSR_REC
    ''' <summary>
    ''' strKUBUN picks the key column, MACADDR or USERID, and strCODE supplies its value. Success
    ''' needs exactly one data row, which is then copied into M_ONPHRUSR.
    ''' </summary>
    Function M_ONPHRUSR_GET(ByVal strKUBUN As String,
                            ByVal strCODE As String) As Boolean

        Dim BUFF() As String

        M_ONPHRUSR_GET = False
        ONPHRDB_RET = 9
        Try

            MySQL_MODE = "select"
            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "select * from m_onphrusr"
            ' Any other strKUBUN adds no WHERE clause, so the whole table is selected and the
            ' single-row test below only passes when the table holds one row.
            Select Case strKUBUN
                Case "MACADDR"
                    MySQL_SQL = MySQL_SQL & " where macaddr = '" & SQL_ESC(strCODE) & "'"
                Case "USERID"
                    MySQL_SQL = MySQL_SQL & " where userid  = '" & SQL_ESC(strCODE) & "'"
            End Select

            frm08MySQLServer.ShowDialog()

            ' A count of 2 means row 0 plus one data row at index 1. Zero rows and duplicate
            ' matches both fail here, so a MAC address that occurs twice is reported the same way
            ' as one that is absent.
            If MySQL_CNT <> 2 Then
                BUFF = Split(MySQL_REC(0), "<>")
                ' Example: MySQL_CNT is 1 and MySQL_REC(0) begins "userid<>macaddr<>...", so the
                ' column-name row came back with no data; ONPHRDB_RET becomes 0 and the function
                ' returns False. Any other row 0 leaves ONPHRDB_RET at 9.
                If BUFF(0) = "userid" Then
                    ONPHRDB_RET = 0
                Else
                    ONPHRDB_RET = 9
                End If
                Exit Function
            End If

            ONPHRDB_RET = 0
            BUFF = Split(MySQL_REC(1), "<>")
            ' With Option Strict Off, the string fields go into the Integer members USERID and
            ' CHAIN by implicit conversion. Non-numeric text throws, the Catch reports it, and the
            ' function returns False with M_ONPHRUSR partly overwritten.
            M_ONPHRUSR.USERID = BUFF(0)
            M_ONPHRUSR.MACADDR = BUFF(1)
            M_ONPHRUSR.CHAIN = BUFF(2)
            M_ONPHRUSR.PCNAME = BUFF(3)
            M_ONPHRUSR.LOGINDATE = BUFF(4)
            M_ONPHRUSR.UPDKBN = BUFF(5)
            M_ONPHRUSR.OUTPRT = BUFF(6)
            M_ONPHRUSR.OUTDIR = BUFF(7)
            M_ONPHRUSR.PASSWD = BUFF(8)
            M_ONPHRUSR.KYOKA = BUFF(9)
            M_ONPHRUSR.MAILADR = BUFF(10)
            M_ONPHRUSR_GET = True

        Catch ex As Exception
            ERROR_MESSAGE("mod92MYSQL", "M_ONPHRUSR_GET", ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Inserts only macaddr, chain and pcname from M_ONPHRUSR, so those three must be set
    ''' beforehand; any other columns take whatever the table provides.
    ''' </summary>
    Function M_ONPHRUSR_INS() As Boolean

        M_ONPHRUSR_INS = False
        Try

            MySQL_MODE = "insert"
            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "INSERT INTO m_onphrusr "
            MySQL_SQL = MySQL_SQL & "( macaddr"
            MySQL_SQL = MySQL_SQL & ", chain"
            MySQL_SQL = MySQL_SQL & ", pcname"
            MySQL_SQL = MySQL_SQL & ") VALUES "
            MySQL_SQL = MySQL_SQL & "( '" & SQL_ESC(M_ONPHRUSR.MACADDR) & "'"
            ' CHAIN is an Integer, so it is written inside quotes without escaping and left for
            ' MySQL to convert.
            MySQL_SQL = MySQL_SQL & ", '" & M_ONPHRUSR.CHAIN & "'"
            MySQL_SQL = MySQL_SQL & ", '" & SQL_ESC(M_ONPHRUSR.PCNAME) & "'"
            MySQL_SQL = MySQL_SQL & ")"

            ' Logs the full INSERT text before it is sent.
            TraceOut(MySQL_SQL, 0)

            frm08MySQLServer.ShowDialog()

            ' For single statements, success is judged only by MySQL_REC(0) matching MySQL_OK
            ' after the dialog closes.
            If MySQL_REC(0) = MySQL_OK Then
                M_ONPHRUSR_INS = True
            End If

        Catch ex As Exception
            ERROR_MESSAGE("mod92MYSQL", "M_ONPHRUSR_INS", ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Updates chain and pcname on the row whose macaddr equals M_ONPHRUSR.MACADDR, so the MAC
    ''' address is the key and is never changed here.
    ''' </summary>
    Function M_ONPHRUSR_UPD() As Boolean

        M_ONPHRUSR_UPD = False
        Try

            MySQL_MODE = "update"
            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "UPDATE m_onphrusr "
            MySQL_SQL = MySQL_SQL & "   SET chain   = '" & M_ONPHRUSR.CHAIN & "'"
            MySQL_SQL = MySQL_SQL & "     , pcname  = '" & SQL_ESC(M_ONPHRUSR.PCNAME) & "'"
            MySQL_SQL = MySQL_SQL & " WHERE macaddr = '" & SQL_ESC(M_ONPHRUSR.MACADDR) & "'"

            frm08MySQLServer.ShowDialog()

            If MySQL_REC(0) = MySQL_OK Then
                M_ONPHRUSR_UPD = True
            End If

        Catch ex As Exception
            ERROR_MESSAGE("mod92MYSQL", "M_ONPHRUSR_UPD", ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Stamps today's date into logindate for the current MAC address; no other column changes.
    ''' </summary>
    Function M_ONPHRUSR_KIDOU() As Boolean

        M_ONPHRUSR_KIDOU = False
        Try

            MySQL_MODE = "update"
            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "UPDATE m_onphrusr "
            ' In a .NET custom format string the slash is the current culture's date separator, so
            ' the stored text follows that setting.
            MySQL_SQL = MySQL_SQL & "   SET logindate   = '" & Now.ToString("yyyy/MM/dd") & "'"
            MySQL_SQL = MySQL_SQL & " WHERE macaddr   = '" & SQL_ESC(M_ONPHRUSR.MACADDR) & "'"

            frm08MySQLServer.ShowDialog()

            If MySQL_REC(0) = MySQL_OK Then
                M_ONPHRUSR_KIDOU = True
            End If

        Catch ex As Exception
            ERROR_MESSAGE("mod92MYSQL", "M_ONPHRUSR_KIDOU", ex.Message)
        End Try

    End Function
    Structure M_CHAIN_REC
        Dim CHACODE As String   'チェーンコード
        Dim CHANAME As String   'チェーン名
        Dim CHATROK As String   '登録日付 / 更新日付
        Dim CHAPSWD As String   'パスワード
        Dim CHASVER As String   'Ｑ電発展バージョン
        Dim CHAHNAM As String   '本社名
        Dim CHAHADR As String   '本社所在地
        Dim CHAHDAI As String   '代表者名
        Dim CHAWKF1 As String   'ワーキングフォルダ１
        Dim CHAWKF2 As String   'ワーキングフォルダ２
        Dim CHAWKF3 As String   'ワーキングフォルダ３
        Dim CHADTEN As String   '店舗数
        Dim CHASEIK As String   '成果物作成お願い書
        Dim CHATANT As String   '担当者
        Dim CHAMUPD As String   '作成者
        Dim CHABKBN As String   '業態区分
    End Structure
    Public M_CHAIN As M_CHAIN_REC
    ''' <summary>
    ''' Loads one m_chain row by numeric code into M_CHAIN; it returns False when no row or more
    ''' than one row comes back.
    ''' </summary>
    Function M_CHAIN_GET(ByVal intCHAIN As Integer) As Boolean

        Dim BUFF() As String

        M_CHAIN_GET = False
        Try

            MySQL_MODE = "select"
            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "select * from m_chain"
            ' intCHAIN is appended as a bare number, so chacode is compared numerically and needs
            ' no escaping.
            MySQL_SQL = MySQL_SQL & " where chacode = " & intCHAIN
            frm08MySQLServer.ShowDialog()

            ' The 16 fields are copied by position, so this mapping depends on the column order
            ' that select * returns.
            If MySQL_CNT = 2 Then
                BUFF = Split(MySQL_REC(1), "<>")
                M_CHAIN.CHACODE = BUFF(0)
                M_CHAIN.CHANAME = BUFF(1)
                M_CHAIN.CHATROK = BUFF(2)
                M_CHAIN.CHAPSWD = BUFF(3)
                M_CHAIN.CHASVER = BUFF(4)
                M_CHAIN.CHAHNAM = BUFF(5)
                M_CHAIN.CHAHADR = BUFF(6)
                M_CHAIN.CHAHDAI = BUFF(7)
                M_CHAIN.CHAWKF1 = BUFF(8)
                M_CHAIN.CHAWKF2 = BUFF(9)
                M_CHAIN.CHAWKF3 = BUFF(10)
                M_CHAIN.CHADTEN = BUFF(11)
                M_CHAIN.CHASEIK = BUFF(12)
                M_CHAIN.CHATANT = BUFF(13)
                M_CHAIN.CHAMUPD = BUFF(14)
                M_CHAIN.CHABKBN = BUFF(15)
                M_CHAIN_GET = True
            End If

        Catch ex As Exception
            ERROR_MESSAGE("mod92MYSQL", "M_CHAIN_GET", ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Filled by M_CHAIN_GETALL with only CHACODE and CHANAME set; M_CHAIN_CNT is the number of
    ''' valid entries.
    ''' </summary>
    Public M_CHAIN_TB() As M_CHAIN_REC
    Public M_CHAIN_CNT As Integer
    ''' <summary>
    ''' Lists every chain ordered by code. Rows run from index 1 to MySQL_CNT - 1 of the reply, as
    ''' with the other frm08MySQLServer queries.
    ''' </summary>
    Function M_CHAIN_GETALL() As Boolean

        Dim BUFF() As String

        M_CHAIN_GETALL = False
        Try

            MySQL_MODE = "select"
            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "SELECT * FROM m_chain"
            MySQL_SQL = MySQL_SQL & " ORDER BY chacode"
            frm08MySQLServer.ShowDialog()

            ' Example: MySQL_CNT 4 fills M_CHAIN_TB(0) to (2) and sets M_CHAIN_CNT to 3. With no
            ' data rows the loop does not run, the count becomes 0, and the array keeps its
            ' earlier contents.
            For I = 1 To MySQL_CNT - 1
                BUFF = Split(MySQL_REC(I), "<>")
                ReDim Preserve M_CHAIN_TB(I - 1)
                M_CHAIN_TB(I - 1).CHACODE = BUFF(0)
                M_CHAIN_TB(I - 1).CHANAME = BUFF(1)
            Next
            M_CHAIN_CNT = MySQL_CNT - 1

            M_CHAIN_GETALL = True
        Catch ex As Exception
            ERROR_MESSAGE("", "M_CHAIN_GETALL", ex.Message)
        End Try

    End Function

    Structure M_TOIAWASE_REC
        Dim TOIUKENO As Integer
        Dim TOIHIZKE As String
        Dim TOIUSRID As String
        Dim TOIKUBUN As String
        Dim TOIKINKB As String
        Dim TOIGAIYO As String
        Dim KAIHOUHO As String
        Dim KAITELNO As String
        Dim KAIJOTAI As String
        Dim KAIHIZKE As String
        Dim KAINAIYO As String
        Dim KAKKUBUN As String
        Dim KAKHIZKE As String
    End Structure
    Public M_TOIAWASE As M_TOIAWASE_REC
    Public M_TOIAWASE_TB() As M_TOIAWASE_REC
    Public M_TOIAWASE_CNT As Integer

    ''' <summary>
    ''' Row layout for m_onregiusr1 as read by M_ONREGIUSR_GET, which fills the members up to SQLKBN
    ''' from positions 0 to 25 and derives USERID2; the members after SQLKBN are not set by that
    ''' function.
    ''' </summary>
    Structure M_OPOSUSR_REC
        Dim USERID As Integer
        Dim MACADDR As String
        Dim USERID2 As Integer
        Dim CHAIN As String
        Dim TENPO As String
        Dim USERNAME As String
        Dim NETLINE As String
        Dim SUPPORT As Integer
        Dim KIGEN As String
        Dim ADDDATE As String
        Dim UPDDATE As String
        Dim TEAMVIEWER As String
        Dim USERKANA As String
        Dim PASSWORD As String
        Dim SINJOHO1 As String
        Dim SINJOHO2 As String
        Dim SERVERURL As String
        Dim PCSETTEI As String
        Dim DBBACK As String
        Dim RECOVER1 As String
        Dim RECOVER2 As String
        Dim UPDKBN As String
        Dim TEAMVIEWER2 As String
        Dim INFO2 As String
        Dim NYUKIN As String
        Dim CAMERA As String
        Dim SQLKBN As String
        Dim KIGEN2 As String
        Dim USERNAM2 As String
        Dim USERADDR As String
        Dim RESECON As String
        Dim SVRKIDOU As String
        Dim MSGNO As String
        Dim KIDOKU As String
        Dim UPDKB2 As String
    End Structure
    Public M_ONPOSUSR As M_OPOSUSR_REC
    Public M_OPOSUSR_TB() As M_OPOSUSR_REC
    Public M_OPOSUSR_CNT As Integer
    ''' <summary>
    ''' Same lookup and status rules as M_ONPHRUSR_GET, but against m_onregiusr1 and into
    ''' M_ONPOSUSR.
    ''' </summary>
    Function M_ONREGIUSR_GET(ByVal strKUBUN As String,
                             ByVal strCODE As String) As Boolean

        Dim BUFF() As String

        M_ONREGIUSR_GET = False
        ONPHRDB_RET = 9
        Try

            MySQL_MODE = "select"
            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "select * from m_onregiusr1"
            Select Case strKUBUN
                Case "MACADDR"
                    MySQL_SQL = MySQL_SQL & " where macaddr = '" & SQL_ESC(strCODE) & "'"
                Case "USERID"
                    MySQL_SQL = MySQL_SQL & " where userid  = '" & SQL_ESC(strCODE) & "'"
            End Select

            frm08MySQLServer.ShowDialog()

            ' On a reply without exactly one data row, ONPHRDB_RET becomes 0 only when row 0
            ' starts with the column name userid; otherwise it stays 9.
            If MySQL_CNT <> 2 Then
                BUFF = Split(MySQL_REC(0), "<>")
                If BUFF(0) = "userid" Then
                    ONPHRDB_RET = 0
                End If
                Exit Function
            End If

            BUFF = Split(MySQL_REC(1), "<>")
            M_ONPOSUSR.USERID = BUFF(0)
            M_ONPOSUSR.MACADDR = BUFF(1)
            M_ONPOSUSR.CHAIN = BUFF(2)
            M_ONPOSUSR.TENPO = BUFF(3)
            M_ONPOSUSR.USERNAME = BUFF(4)
            M_ONPOSUSR.NETLINE = BUFF(5)
            ' USERID and SUPPORT are Integer members, so their text is converted implicitly and
            ' non-numeric text ends in the Catch.
            M_ONPOSUSR.SUPPORT = BUFF(6)
            M_ONPOSUSR.KIGEN = BUFF(7)
            M_ONPOSUSR.ADDDATE = BUFF(8)
            M_ONPOSUSR.UPDDATE = BUFF(9)
            M_ONPOSUSR.TEAMVIEWER = BUFF(10)
            M_ONPOSUSR.USERKANA = BUFF(11)
            M_ONPOSUSR.PASSWORD = BUFF(12)
            M_ONPOSUSR.SINJOHO1 = BUFF(13)
            M_ONPOSUSR.SINJOHO2 = BUFF(14)
            M_ONPOSUSR.SERVERURL = BUFF(15)
            M_ONPOSUSR.PCSETTEI = BUFF(16)
            M_ONPOSUSR.DBBACK = BUFF(17)
            M_ONPOSUSR.RECOVER1 = BUFF(18)
            M_ONPOSUSR.RECOVER2 = BUFF(19)
            M_ONPOSUSR.UPDKBN = BUFF(20)
            M_ONPOSUSR.TEAMVIEWER2 = BUFF(21)
            M_ONPOSUSR.INFO2 = BUFF(22)
            M_ONPOSUSR.NYUKIN = BUFF(23)
            M_ONPOSUSR.CAMERA = BUFF(24)
            M_ONPOSUSR.SQLKBN = BUFF(25)
            ' USERID2 is derived, not read: a USERID of 25 gives 10025.
            M_ONPOSUSR.USERID2 = M_ONPOSUSR.USERID + 10000
            M_ONREGIUSR_GET = True

        Catch ex As Exception
            ERROR_MESSAGE("mod92MYSQL", "M_ONREGIUSR_GET", ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Writes chain, tenpo and netline back for the row whose userid matches M_ONPOSUSR.USERID,
    ''' appended as a bare number.
    ''' </summary>
    Function M_ONREGIUSR_UPD() As Boolean

        M_ONREGIUSR_UPD = False
        Try

            MySQL_MODE = "update"
            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "UPDATE m_onregiusr1"
            MySQL_SQL = MySQL_SQL & "   SET chain   = '" & SQL_ESC(M_ONPOSUSR.CHAIN) & "'"
            MySQL_SQL = MySQL_SQL & "     , tenpo   = '" & SQL_ESC(M_ONPOSUSR.TENPO) & "'"
            MySQL_SQL = MySQL_SQL & "     , netline = '" & SQL_ESC(M_ONPOSUSR.NETLINE) & "'"
            MySQL_SQL = MySQL_SQL & " WHERE userid  =  " & M_ONPOSUSR.USERID

            frm08MySQLServer.ShowDialog()

            If MySQL_REC(0) = MySQL_OK Then
                M_ONREGIUSR_UPD = True
            End If

        Catch ex As Exception
            ERROR_MESSAGE("mod92MYSQL", "M_ONREGIUSR_UPD", ex.Message)
        End Try

    End Function
#End Region

#Region "マスタメンテ"
    Structure M_SYOHIN_REC
        Dim itmchcd As Integer   'チェーンコード
        Dim itmcode As String   '商品コード
        Dim itmname As String   '商品名（漢字）
        Dim itmnam2 As String
        Dim itmkana As String   '商品名（カナ）
        Dim itmbaika As Integer   '売価
        Dim itmgenka As Double   '原価
        Dim itmbumon As String   '部門
        Dim itmbunrui As String   '分類
        Dim itmbunsai As String   '分類詳細
        Dim itmtxkb As String   '課税区分
        Dim itmkino As String   '機能区分
        Dim itmsdate As String   'バージョン開始日付
        Dim itmedate As String   'バージョン終了日付
        Dim itmupdt As String   'データ更新日
    End Structure
    Public M_SYOHIN As M_SYOHIN_REC

    Structure S_SYOHIN_REC
        Dim itmcode As String   '商品コード
        Dim itmname As String   '商品名（漢字）
        Dim itmkana As String   '商品名（カナ）
        Dim itmusid As String   'ユーザーID
        Dim itmbumn As Integer   '部門
        Dim itmkbn1 As String   '登録区分
        Dim itmkbn2 As String   '更新区分
        Dim itmupdt As String   'データ更新日
    End Structure
    Public S_SYOHIN As S_SYOHIN_REC
    Public S_SYOHIN_TOROKU As Integer
    Structure D_SYOHIN_REC
        Dim chain As Integer   'チェーン
        Dim userid As Integer   'ユーザーID
        Dim itmcode As String   '商品コード
        Dim itmname As String   '商品名
        Dim itmupdt As String   '更新日付
    End Structure
    Public D_SYOHIN As D_SYOHIN_REC
    Public D_SYOHIN_TOROKU As Integer

    ''' <summary>
    ''' Reads one department group for the chain in SYS_CHAIN_CODE into M_BGRP. Position 0 of the
    ''' row is skipped and positions 1 and 2 fill D0010 and D0020.
    ''' </summary>
    Function M_BMNGR_GET(ByVal intBGRP As Integer) As Boolean

        Dim BUFF() As String

        M_BMNGR_GET = False
        Try

            MySQL_MODE = "select"
            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "SELECT * FROM m_bmngr"
            MySQL_SQL = MySQL_SQL & " WHERE bgrchcd = " & SYS_CHAIN_CODE
            MySQL_SQL = MySQL_SQL & "   AND bgrcode = " & intBGRP
            ' The master and result queries below go through frm09OnRegiDB instead of
            ' frm08MySQLServer, and their list loops treat the last reply row as not being data.
            frm09OnRegiDB.ShowDialog()

            If MySQL_CNT = 2 Then
                BUFF = Split(MySQL_REC(1), "<>")
                M_BGRP.D0010 = BUFF(1)
                M_BGRP.D0020 = BUFF(2)
                M_BMNGR_GET = True
            End If

        Catch ex As Exception
            ERROR_MESSAGE("", "M_BMNGR_GET", ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Loads every group of the current chain into M_BGRP_TB in the order the server returns them,
    ''' since there is no ORDER BY.
    ''' </summary>
    Function M_BMNGR_GETALL() As Boolean

        Dim BUFF() As String

        M_BMNGR_GETALL = False
        Try

            MySQL_MODE = "select"
            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "SELECT * FROM m_bmngr"
            MySQL_SQL = MySQL_SQL & " WHERE bgrchcd = " & SYS_CHAIN_CODE
            frm09OnRegiDB.ShowDialog()

            ' Data runs from row 1 to MySQL_CNT - 2: with MySQL_CNT 5, rows 1 to 3 go to
            ' M_BGRP_TB(0) to (2) and M_BGRP_CNT becomes 3.
            For I = 1 To MySQL_CNT - 2
                BUFF = Split(MySQL_REC(I), "<>")
                ReDim Preserve M_BGRP_TB(I - 1)
                M_BGRP_TB(I - 1).D0010 = BUFF(1)
                M_BGRP_TB(I - 1).D0020 = BUFF(2)
            Next
            M_BGRP_CNT = MySQL_CNT - 2

            M_BMNGR_GETALL = True
        Catch ex As Exception
            ERROR_MESSAGE("", "M_BMNGR_GETALL", ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Replaces the chain's department groups with two fixed ones, code 1 and code 2, sent as a
    ''' single three-statement batch in mline mode.
    ''' </summary>
    Function M_BMNGR_UPLORD() As Boolean

        M_BMNGR_UPLORD = False
        Try

            MySQL_MODE = "mline"
            Dim CNT As Integer = 0
            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "DELETE FROM m_bmngr"
            ' The chain code for this batch comes from M_SYSF_TB(2).PARA1 and is quoted, unlike
            ' the other master functions, which use SYS_CHAIN_CODE unquoted.
            MySQL_SQL = MySQL_SQL & " WHERE bgrchcd =  '" & SQL_ESC(M_SYSF_TB(2).PARA1) & "'"
            ' The batch is rebuilt from index 0, so anything already queued in MySQL_SQL_TB (for
            ' example by MySQL_SQL_SET) is overwritten.
            ReDim Preserve MySQL_SQL_TB(CNT)
            MySQL_SQL_TB(CNT) = MySQL_SQL
            CNT = CNT + 1

            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "INSERT INTO m_bmngr"
            MySQL_SQL = MySQL_SQL & "( bgrchcd, bgrcode, bgrname"
            MySQL_SQL = MySQL_SQL & ") VALUES "
            MySQL_SQL = MySQL_SQL & "( '" & SQL_ESC(M_SYSF_TB(2).PARA1) & "'"
            MySQL_SQL = MySQL_SQL & ", 1"
            MySQL_SQL = MySQL_SQL & ",'調剤'"
            MySQL_SQL = MySQL_SQL & ")"
            ReDim Preserve MySQL_SQL_TB(CNT)
            MySQL_SQL_TB(CNT) = MySQL_SQL
            CNT = CNT + 1

            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "INSERT INTO m_bmngr"
            MySQL_SQL = MySQL_SQL & "( bgrchcd, bgrcode, bgrname"
            MySQL_SQL = MySQL_SQL & ") VALUES "
            MySQL_SQL = MySQL_SQL & "( '" & SQL_ESC(M_SYSF_TB(2).PARA1) & "'"
            MySQL_SQL = MySQL_SQL & ", 2"
            MySQL_SQL = MySQL_SQL & ",'ＯＴＣ'"
            MySQL_SQL = MySQL_SQL & ")"
            ReDim Preserve MySQL_SQL_TB(CNT)
            MySQL_SQL_TB(CNT) = MySQL_SQL
            CNT = CNT + 1

            ' MySQL_SQL_CNT tells the dialog how many entries of MySQL_SQL_TB to send; here it is
            ' 3: the DELETE first, so the two INSERTs never meet old rows for this chain.
            MySQL_SQL_CNT = CNT
            frm09OnRegiDB.ShowDialog()

            If MySQL_REC(0) = MySQL_OK Then
                M_BMNGR_UPLORD = True
            End If

        Catch ex As Exception
            ERROR_MESSAGE("mod92MYSQL", "M_BMNGR_UPLORD", ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Reads one department by chain and code into M_BUMN. Positions 1 to 8 of the row go to D0010,
    ''' D0020, D0030, D0035, D0050, D0060, D0070 and D0080, the same order in which M_BUMON_INS
    ''' writes bmncode through bmntxr2.
    ''' </summary>
    Function M_BUMON_GET(ByVal intBUMN As Integer) As Boolean

        Dim BUFF() As String

        M_BUMON_GET = False
        Try

            MySQL_MODE = "select"
            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "SELECT * FROM m_bumon"
            MySQL_SQL = MySQL_SQL & " WHERE bmnchcd = " & SYS_CHAIN_CODE
            MySQL_SQL = MySQL_SQL & "   AND bmncode = " & intBUMN
            frm09OnRegiDB.ShowDialog()

            If MySQL_CNT = 2 Then
                BUFF = Split(MySQL_REC(1), "<>")
                M_BUMN.D0010 = BUFF(1)
                M_BUMN.D0020 = BUFF(2)
                M_BUMN.D0030 = BUFF(3)
                M_BUMN.D0035 = BUFF(4)
                ' D0040 has no column in the row, so it is always set to "0".
                M_BUMN.D0040 = "0"
                M_BUMN.D0050 = BUFF(5)
                M_BUMN.D0060 = BUFF(6)
                M_BUMN.D0070 = BUFF(7)
                M_BUMN.D0080 = BUFF(8)
                M_BUMON_GET = True
            End If

        Catch ex As Exception
            ERROR_MESSAGE("", "M_BUMON_GET", ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Builds M_BUMN_TB from every department of the chain whose group is not 0, sorted by group
    ''' and then code, and expands code 1 into extra copies, one per insurance key.
    ''' </summary>
    Function M_BUMON_GETALL() As Boolean

        Dim BUFF() As String

        M_BUMON_GETALL = False
        Try

            MySQL_MODE = "select"
            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "SELECT * FROM m_bumon"
            MySQL_SQL = MySQL_SQL & " WHERE bmnchcd = " & SYS_CHAIN_CODE
            MySQL_SQL = MySQL_SQL & "   %a% bmnbgrp <> 0"
            MySQL_SQL = MySQL_SQL & " ORDER BY bmnbgrp, bmncode"
            frm09OnRegiDB.ShowDialog()

            Dim CNT As Integer = 0
            ' Unlike the other list loads, CNT counts output entries separately from the reply
            ' index, because one reply row can produce several entries.
            For I = 1 To MySQL_CNT - 2
                BUFF = Split(MySQL_REC(I), "<>")
                ReDim Preserve M_BUMN_TB(CNT)
                M_BUMN_TB(CNT).D0010 = BUFF(1)
                M_BUMN_TB(CNT).D0020 = BUFF(2)
                M_BUMN_TB(CNT).D0030 = BUFF(3)
                M_BUMN_TB(CNT).D0035 = BUFF(4)
                M_BUMN_TB(CNT).D0040 = "0"
                M_BUMN_TB(CNT).D0050 = BUFF(5)
                M_BUMN_TB(CNT).D0060 = BUFF(6)
                M_BUMN_TB(CNT).D0070 = BUFF(7)
                M_BUMN_TB(CNT).D0080 = BUFF(8)
                M_BUMN_TB(CNT).HOKEN = ""
                ' IDX keeps the position of the row just added so the copies below can duplicate
                ' it after CNT has moved on.
                Dim IDX As Integer = CNT
                CNT = CNT + 1

                '保険区分ごとの部門を追加
                If M_BUMN_TB(IDX).D0010 = 1 Then
                    ' Code 1 is followed by nine copies whose HOKEN is "1" to "7", "A" and "X";
                    ' the row itself keeps HOKEN "". Example: replies for codes 1 and 5 give 11
                    ' entries: code 1 (""), code 1 ("1" to "7", "A", "X"), then code 5.
                    For J = 1 To 7
                        ReDim Preserve M_BUMN_TB(CNT)
                        M_BUMN_TB(CNT) = M_BUMN_TB(IDX)
                        M_BUMN_TB(CNT).HOKEN = CStr(J)
                        CNT = CNT + 1
                    Next
                    ReDim Preserve M_BUMN_TB(CNT)
                    M_BUMN_TB(CNT) = M_BUMN_TB(IDX)
                    M_BUMN_TB(CNT).HOKEN = "A"
                    CNT = CNT + 1
                    ReDim Preserve M_BUMN_TB(CNT)
                    M_BUMN_TB(CNT) = M_BUMN_TB(IDX)
                    M_BUMN_TB(CNT).HOKEN = "X"
                    CNT = CNT + 1
                End If
            Next
            ' M_BUMN_CNT counts the copies too, so it can exceed the number of rows in m_bumon.
            M_BUMN_CNT = CNT

            M_BUMON_GETALL = True
        Catch ex As Exception
            ERROR_MESSAGE("", "M_BUMON_GETALL", ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Inserts M_BUMN as a new department for SYS_CHAIN_CODE and, only when the server reports
    ''' MySQL_OK, adds it to M_BUMN_TB so the table stays ordered by D0010.
    ''' </summary>
    Function M_BUMON_INS() As Boolean

        M_BUMON_INS = False
        Try

            MySQL_MODE = "insert"
            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "INSERT INTO m_bumon"
            MySQL_SQL = MySQL_SQL & "( bmnchcd, bmncode, bmnbgrp, bmnname, bmnnam2, bmntxkb, bmnkino, bmntxrt, bmntxr2"
            MySQL_SQL = MySQL_SQL & ") VALUES "
            MySQL_SQL = MySQL_SQL & "( " & SYS_CHAIN_CODE
            MySQL_SQL = MySQL_SQL & ", " & M_BUMN.D0010
            MySQL_SQL = MySQL_SQL & ", " & M_BUMN.D0020
            MySQL_SQL = MySQL_SQL & ",'" & SQL_ESC(M_BUMN.D0030) & "'"
            MySQL_SQL = MySQL_SQL & ",'" & SQL_ESC(M_BUMN.D0035) & "'"
            MySQL_SQL = MySQL_SQL & ",'" & SQL_ESC(M_BUMN.D0050) & "'"
            MySQL_SQL = MySQL_SQL & ",'" & SQL_ESC(M_BUMN.D0060) & "'"
            MySQL_SQL = MySQL_SQL & ", " & M_BUMN.D0070
            MySQL_SQL = MySQL_SQL & ", " & M_BUMN.D0080
            MySQL_SQL = MySQL_SQL & ")"

            frm09OnRegiDB.ShowDialog()

            If MySQL_REC(0) = MySQL_OK Then

                M_BUMON_INS = True

                'テーブル作成
                ReDim Preserve M_BUMN_TB(M_BUMN_CNT)
                ' The array has already grown by one slot. An empty table takes the entry at 0,
                ' and a code larger than the last entry is appended at the end.
                If M_BUMN_CNT = 0 Then
                    M_BUMN_TB(0) = M_BUMN
                ElseIf M_BUMN_TB(M_BUMN_CNT - 1).D0010 < M_BUMN.D0010 Then
                    M_BUMN_TB(M_BUMN_CNT) = M_BUMN
                Else
                    ' Otherwise the entries from the first larger code onward move up one slot.
                    ' Example: codes 2, 5, 9 and a new 7: index 2 (9) is the first larger, 9 moves
                    ' to index 3, and 7 goes into index 2, giving 2, 5, 7, 9.
                    For I = 0 To M_BUMN_CNT - 1
                        If M_BUMN_TB(I).D0010 > M_BUMN.D0010 Then
                            For J = M_BUMN_CNT - 1 To I Step -1
                                M_BUMN_TB(J + 1) = M_BUMN_TB(J)
                            Next
                            M_BUMN_TB(I) = M_BUMN
                            Exit For
                        End If
                    Next
                End If
                ' The count goes up once per successful insert, after the placement.
                M_BUMN_CNT = M_BUMN_CNT + 1

            End If

        Catch ex As Exception
            ERROR_MESSAGE("mod92MYSQL", "M_BUMON_INS", ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Updates every column except the code on the row keyed by chain and M_BUMN.D0010, then
    ''' replaces the first M_BUMN_TB entry with that code.
    ''' </summary>
    Function M_BUMON_UPD() As Boolean

        M_BUMON_UPD = False
        Try

            MySQL_MODE = "update"
            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "UPDATE m_bumon "
            MySQL_SQL = MySQL_SQL & "   SET bmnbgrp  =  " & M_BUMN.D0020
            MySQL_SQL = MySQL_SQL & "   ,   bmnname  = '" & SQL_ESC(M_BUMN.D0030) & "'"
            MySQL_SQL = MySQL_SQL & "   ,   bmnnam2  = '" & SQL_ESC(M_BUMN.D0035) & "'"
            MySQL_SQL = MySQL_SQL & "   ,   bmntxkb  = '" & SQL_ESC(M_BUMN.D0050) & "'"
            MySQL_SQL = MySQL_SQL & "   ,   bmnkino  = '" & SQL_ESC(M_BUMN.D0060) & "'"
            MySQL_SQL = MySQL_SQL & "     , bmntxrt  =  " & M_BUMN.D0070
            MySQL_SQL = MySQL_SQL & "     , bmntxr2  =  " & M_BUMN.D0080
            MySQL_SQL = MySQL_SQL & " WHERE bmnchcd  =  " & SYS_CHAIN_CODE
            MySQL_SQL = MySQL_SQL & "   %a% bmncode  =  " & M_BUMN.D0010

            frm09OnRegiDB.ShowDialog()

            If MySQL_REC(0) = MySQL_OK Then

                M_BUMON_UPD = True
                ' Only the first match is replaced, so for code 1 the base entry changes and the
                ' HOKEN copies that follow keep their old values until M_BUMON_GETALL runs again.
                For I = 0 To M_BUMN_CNT - 1
                    If M_BUMN_TB(I).D0010 = M_BUMN.D0010 Then
                        M_BUMN_TB(I) = M_BUMN
                        Exit For
                    End If
                Next

            End If

        Catch ex As Exception
            ERROR_MESSAGE("mod92MYSQL", "M_BUMON_UPD", ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Deletes the department keyed by chain and M_BUMN.D0010 and, on MySQL_OK, closes the gap it
    ''' leaves in M_BUMN_TB.
    ''' </summary>
    Function M_BUMON_DEL() As Boolean

        M_BUMON_DEL = False
        Try

            MySQL_MODE = "delete"
            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "DELETE FROM m_bumon"
            MySQL_SQL = MySQL_SQL & " WHERE bmnchcd =  " & SYS_CHAIN_CODE
            MySQL_SQL = MySQL_SQL & "   %a% bmncode =  " & M_BUMN.D0010
            frm09OnRegiDB.ShowDialog()

            If MySQL_REC(0) = MySQL_OK Then

                M_BUMON_DEL = True
                ' Entries after the first match shift down one place; the array is not shrunk, and
                ' the stale last slot lies beyond the new count.
                For I = 0 To M_BUMN_CNT - 1
                    If M_BUMN_TB(I).D0010 = M_BUMN.D0010 Then
                        For J = I + 1 To M_BUMN_CNT - 1
                            M_BUMN_TB(J - 1) = M_BUMN_TB(J)
                        Next
                        Exit For
                    End If
                Next
                ' The count is lowered once after the shift.
                M_BUMN_CNT = M_BUMN_CNT - 1

            End If

        Catch ex As Exception
            ERROR_MESSAGE("mod92MYSQL", "M_BUMON_DEL", ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Rewrites all of the chain's m_bumon rows from M_BUMN_TB: one DELETE, then one INSERT per
    ''' base entry, sent in groups of up to seven table entries per dialog call.
    ''' </summary>
    Function M_BUMON_UPLORD() As Boolean

        M_BUMON_UPLORD = False
        Try

            MySQL_MODE = "mline"
            Dim CNT As Integer = 0
            MySQL_SQL = ""
            ' The DELETE is only in the first batch, because CNT is reset to 0 after each send and
            ' later batches start fresh.
            MySQL_SQL = MySQL_SQL & "DELETE FROM m_bumon"
            MySQL_SQL = MySQL_SQL & " WHERE bmnchcd =  " & SYS_CHAIN_CODE
            ReDim Preserve MySQL_SQL_TB(CNT)
            MySQL_SQL_TB(CNT) = MySQL_SQL
            CNT = CNT + 1

            ' MAXCNT sets how many table entries each batch walks through; skipped HOKEN copies
            ' still use up places, so a batch can carry fewer than seven INSERTs.
            Dim MAXCNT As Integer = 7
            For I = 0 To CInt(Math.Ceiling(M_BUMN_CNT + 1)) - 1
                For J = 0 To MAXCNT - 1
                    ' IDX walks the table in blocks: I 0 covers 0 to 6, I 1 covers 7 to 13.
                    ' Example with the 11-entry table from M_BUMON_GETALL: batch one holds the
                    ' DELETE plus code 1, and batch two holds only code 5 at index 10.
                    Dim IDX As Integer = I * MAXCNT + J
                    If IDX > M_BUMN_CNT - 1 Then
                        Exit For
                    End If
                    ' The per-insurance copies of code 1 that M_BUMON_GETALL adds are not rows of
                    ' m_bumon.
                    If M_BUMN_TB(IDX).HOKEN <> "" Then
                        Continue For
                    End If
                    MySQL_SQL = ""
                    MySQL_SQL = MySQL_SQL & "INSERT INTO m_bumon"
                    MySQL_SQL = MySQL_SQL & "( bmnchcd, bmncode, bmnbgrp, bmnname, bmnnam2, bmntxkb, bmnkino, bmntxrt, bmntxr2"
                    MySQL_SQL = MySQL_SQL & ") VALUES "
                    MySQL_SQL = MySQL_SQL & "( " & SYS_CHAIN_CODE
                    MySQL_SQL = MySQL_SQL & ", " & M_BUMN_TB(IDX).D0010
                    MySQL_SQL = MySQL_SQL & ", " & M_BUMN_TB(IDX).D0020
                    MySQL_SQL = MySQL_SQL & ",'" & SQL_ESC(M_BUMN_TB(IDX).D0030) & "'"
                    MySQL_SQL = MySQL_SQL & ",'" & SQL_ESC(M_BUMN_TB(IDX).D0035) & "'"
                    MySQL_SQL = MySQL_SQL & ",'" & SQL_ESC(M_BUMN_TB(IDX).D0050) & "'"
                    MySQL_SQL = MySQL_SQL & ",'" & SQL_ESC(M_BUMN_TB(IDX).D0060) & "'"
                    MySQL_SQL = MySQL_SQL & ", " & M_BUMN_TB(IDX).D0070
                    MySQL_SQL = MySQL_SQL & ", " & M_BUMN_TB(IDX).D0080
                    MySQL_SQL = MySQL_SQL & ")"
                    ReDim Preserve MySQL_SQL_TB(CNT)
                    MySQL_SQL_TB(CNT) = MySQL_SQL
                    CNT = CNT + 1
                Next
                ' The batch size is reset per group, so each call sends only the statements built
                ' in this pass.
                MySQL_SQL_CNT = CNT
                frm09OnRegiDB.ShowDialog()
                ' A failed batch ends the upload with False; the DELETE and any earlier batches
                ' have already been sent at that point.
                If MySQL_REC(0) <> MySQL_OK Then
                    Exit Function
                End If
                CNT = 0
            Next

            M_BUMON_UPLORD = True
        Catch ex As Exception
            ERROR_MESSAGE("mod92MYSQL", "M_BUMON_UPLORD", ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Reads one classification by chain and code into M_BRUI. A count of 3 is accepted as one data
    ''' row between row 0 and the last reply row.
    ''' </summary>
    Function M_BUNRUI_GET(ByVal intBUNRUI As Integer) As Boolean

        Dim BUFF() As String

        M_BUNRUI_GET = False
        Try

            MySQL_MODE = "select"
            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "SELECT * FROM m_bunrui"
            MySQL_SQL = MySQL_SQL & " WHERE bunchcd = " & SYS_CHAIN_CODE
            MySQL_SQL = MySQL_SQL & "   %a% buncode = " & intBUNRUI
            frm09OnRegiDB.ShowDialog()

            If MySQL_CNT = 3 Then
                BUFF = Split(MySQL_REC(1), "<>")
                M_BRUI.D0010 = BUFF(1)
                M_BRUI.D0020 = BUFF(2)
                M_BUNRUI_GET = True
            End If

        Catch ex As Exception
            ERROR_MESSAGE("", "M_BUNRUI_GET", ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Loads every classification of the chain, ordered by code, into M_BRUI_TB with the count in
    ''' M_BRUI_CNT.
    ''' </summary>
    Function M_BUNRUI_GETALL() As Boolean

        Dim BUFF() As String

        M_BUNRUI_GETALL = False
        Try

            MySQL_MODE = "select"
            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "SELECT * FROM m_bunrui"
            MySQL_SQL = MySQL_SQL & " WHERE bunchcd = " & SYS_CHAIN_CODE
            MySQL_SQL = MySQL_SQL & " ORDER BY buncode"
            frm09OnRegiDB.ShowDialog()

            ' The count is set to 0 explicitly when no data rows come back, but the array keeps
            ' its previous entries.
            If MySQL_CNT > 2 Then
                For I = 1 To MySQL_CNT - 2
                    BUFF = Split(MySQL_REC(I), "<>")
                    ReDim Preserve M_BRUI_TB(I - 1)
                    M_BRUI_TB(I - 1).D0010 = BUFF(1)
                    M_BRUI_TB(I - 1).D0020 = BUFF(2)
                Next
                M_BRUI_CNT = MySQL_CNT - 2
            Else
                M_BRUI_CNT = 0
            End If

            M_BUNRUI_GETALL = True
        Catch ex As Exception
            ERROR_MESSAGE("", "M_BUNRUI_GETALL", ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Inserts M_BRUI and, on MySQL_OK, places it in M_BRUI_TB in ascending D0010 order, using the
    ''' same placement steps as M_BUMON_INS.
    ''' </summary>
    Function M_BUNRUI_INS() As Boolean

        M_BUNRUI_INS = False
        Try

            MySQL_MODE = "insert"
            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "INSERT INTO m_bunrui"
            MySQL_SQL = MySQL_SQL & "( bunchcd, buncode, bunname"
            MySQL_SQL = MySQL_SQL & ") VALUES "
            MySQL_SQL = MySQL_SQL & "( " & SYS_CHAIN_CODE
            MySQL_SQL = MySQL_SQL & ", " & M_BRUI.D0010
            MySQL_SQL = MySQL_SQL & ",'" & SQL_ESC(M_BRUI.D0020) & "'"
            MySQL_SQL = MySQL_SQL & ")"

            frm09OnRegiDB.ShowDialog()

            If MySQL_REC(0) = MySQL_OK Then

                M_BUNRUI_INS = True

                'テーブル作成
                ReDim Preserve M_BRUI_TB(M_BRUI_CNT)
                ' Example: codes 10, 30 and a new 20: 30 is the first larger code, it moves to
                ' index 2, and 20 goes into index 1.
                If M_BRUI_CNT = 0 Then
                    M_BRUI_TB(0) = M_BRUI
                ElseIf M_BRUI_TB(M_BRUI_CNT - 1).D0010 < M_BRUI.D0010 Then
                    M_BRUI_TB(M_BRUI_CNT) = M_BRUI
                Else
                    For I = 0 To M_BRUI_CNT - 1
                        If M_BRUI_TB(I).D0010 > M_BRUI.D0010 Then
                            For J = M_BRUI_CNT - 1 To I Step -1
                                M_BRUI_TB(J + 1) = M_BRUI_TB(J)
                            Next
                            M_BRUI_TB(I) = M_BRUI
                            Exit For
                        End If
                    Next
                End If
                M_BRUI_CNT = M_BRUI_CNT + 1

            End If

        Catch ex As Exception
            ERROR_MESSAGE("mod92MYSQL", "M_BUNRUI_INS", ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Only the name can change; the row is found by chain and code, and the first table entry with
    ''' that code is replaced on success.
    ''' </summary>
    Function M_BUNRUI_UPD() As Boolean

        M_BUNRUI_UPD = False
        Try

            MySQL_MODE = "update"
            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "UPDATE m_bunrui"
            MySQL_SQL = MySQL_SQL & "   SET bunname  = '" & SQL_ESC(M_BRUI.D0020) & "'"
            MySQL_SQL = MySQL_SQL & " WHERE bunchcd  =  " & SYS_CHAIN_CODE
            MySQL_SQL = MySQL_SQL & "   %a% buncode  =  " & M_BRUI.D0010

            frm09OnRegiDB.ShowDialog()

            If MySQL_REC(0) = MySQL_OK Then

                M_BUNRUI_UPD = True
                For I = 0 To M_BRUI_CNT - 1
                    If M_BRUI_TB(I).D0010 = M_BRUI.D0010 Then
                        M_BRUI_TB(I) = M_BRUI
                        Exit For
                    End If
                Next

            End If

        Catch ex As Exception
            ERROR_MESSAGE("mod92MYSQL", "M_BUNRUI_UPD", ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Deletes the classification keyed by chain and M_BRUI.D0010 and removes it from M_BRUI_TB on
    ''' success.
    ''' </summary>
    Function M_BUNRUI_DEL() As Boolean

        M_BUNRUI_DEL = False
        Try

            MySQL_MODE = "delete"
            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "DELETE FROM m_bunrui"
            MySQL_SQL = MySQL_SQL & " WHERE bunchcd =  " & SYS_CHAIN_CODE
            MySQL_SQL = MySQL_SQL & "   %a% buncode =  " & M_BRUI.D0010
            frm09OnRegiDB.ShowDialog()

            If MySQL_REC(0) = MySQL_OK Then

                M_BUNRUI_DEL = True
                ' With a single entry there is nothing to shift, and lowering the count to 0 is
                ' enough.
                If M_BRUI_CNT > 1 Then
                    For I = 0 To M_BRUI_CNT - 1
                        If M_BRUI_TB(I).D0010 = M_BRUI.D0010 Then
                            For J = I + 1 To M_BRUI_CNT - 1
                                M_BRUI_TB(J - 1) = M_BRUI_TB(J)
                            Next
                            Exit For
                        End If
                    Next
                End If
                M_BRUI_CNT = M_BRUI_CNT - 1

            End If

        Catch ex As Exception
            ERROR_MESSAGE("mod92MYSQL", "M_BUNRUI_DEL", ex.Message)
        End Try

    End Function
#End Region

#Region "実績"
    ''' <summary>
    ''' Removes every d_tanpin row of the current chain whose userid is 1; rows of other user IDs
    ''' are kept.
    ''' </summary>
    Function JISSEKI_10001_DEL() As Boolean

        JISSEKI_10001_DEL = False
        Try

            MySQL_MODE = "delete"
            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "DELETE FROM d_tanpin"
            MySQL_SQL = MySQL_SQL & " WHERE chain  = " & SYS_CHAIN_CODE
            MySQL_SQL = MySQL_SQL & "   %a% userid = 1"
            frm09OnRegiDB.ShowDialog()

            If MySQL_REC(0) = MySQL_OK Then
                JISSEKI_10001_DEL = True
            End If

        Catch ex As Exception
            ERROR_MESSAGE("mod92MYSQL", "JISSEKI_10001_DEL", ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Finds the earliest and latest edate in d_tenpo for the chain in M_ONPHRUSR and stores them
    ''' in SYS_REPORT_MINDATE and SYS_REPORT_MAXDATE.
    ''' </summary>
    Function D_TENPO_MINDATE() As Boolean

        Dim BUFF() As String

        D_TENPO_MINDATE = False
        Try

            MySQL_MODE = "select"
            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "SELECT MIN(edate), MAX(edate)"
            MySQL_SQL = MySQL_SQL & "  FROM d_tenpo"
            MySQL_SQL = MySQL_SQL & " WHERE chain =  " & M_ONPHRUSR.CHAIN
            MySQL_SQL = MySQL_SQL & " GROUP BY chain"
            frm09OnRegiDB.ShowDialog()

            ' GROUP BY chain gives at most one data row, so only the first is used. With no
            ' d_tenpo rows the loop does not run and the function returns False, leaving both
            ' dates unchanged.
            For I = 1 To MySQL_CNT - 2
                BUFF = Split(MySQL_REC(I), "<>")
                SYS_REPORT_MINDATE = BUFF(0)
                SYS_REPORT_MAXDATE = BUFF(1)
                D_TENPO_MINDATE = True
                Exit For
            Next

        Catch ex As Exception
            ERROR_MESSAGE("", "D_TENPO_MINDATE", ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Sums tenkens and tenking per userid, tenkban and tensban over a date range into D_TENPO_TB;
    ''' an intTENPO of 0 includes every store of the chain.
    ''' </summary>
    Function D_TENPO_GETALL(ByVal strDATE1 As String,
                            ByVal strDATE2 As String,
                            ByVal intTENPO As Integer) As Boolean

        Dim BUFF() As String

        D_TENPO_GETALL = False
        Try

            MySQL_MODE = "select"
            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "SELECT userid, tenkban, tensban, SUM(tenkens), SUM(tenking) FROM d_tenpo"
            MySQL_SQL = MySQL_SQL & " WHERE chain = " & M_ONPHRUSR.CHAIN
            If intTENPO <> 0 Then
                MySQL_SQL = MySQL_SQL & "   %a% userid =  " & intTENPO
            End If
            ' Equal dates select a single day; otherwise both ends are inclusive. The dates are
            ' compared as quoted text, so they must use the same format as edate.
            If strDATE1 = strDATE2 Then
                MySQL_SQL = MySQL_SQL & "   %a% edate =  '" & SQL_ESC(strDATE1) & "'"
            Else
                MySQL_SQL = MySQL_SQL & "   %a% edate >= '" & SQL_ESC(strDATE1) & "'"
                MySQL_SQL = MySQL_SQL & "   %a% edate <= '" & SQL_ESC(strDATE2) & "'"
            End If
            MySQL_SQL = MySQL_SQL & " GROUP BY userid, tenkban, tensban"
            frm09OnRegiDB.ShowDialog()

            For I = 1 To MySQL_CNT - 2
                BUFF = Split(MySQL_REC(I), "<>")
                ReDim Preserve D_TENPO_TB(I - 1)
                D_TENPO_TB(I - 1).D0040 = BUFF(0)
                D_TENPO_TB(I - 1).TENKBAN = BUFF(1)
                D_TENPO_TB(I - 1).TENSBAN = BUFF(2)
                D_TENPO_TB(I - 1).TENKENS = BUFF(3)
                D_TENPO_TB(I - 1).TENKING = BUFF(4)
            Next
            D_TENPO_CNT = MySQL_CNT - 2

            D_TENPO_GETALL = True
        Catch ex As Exception
            ERROR_MESSAGE("", "D_TENPO_GETALL", ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Sums d0020 to d0050 per store, department and d0010 over the range into D_BUMON_TB, ordered
    ''' the same way so rows for one store are adjacent.
    ''' </summary>
    Function D_BUMON_GETALL(ByVal strDATE1 As String,
                            ByVal strDATE2 As String) As Boolean

        Dim BUFF() As String

        D_BUMON_GETALL = False
        Try

            MySQL_MODE = "select"
            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "SELECT userid, bumon, d0010, SUM(d0020), SUM(d0030), SUM(d0040), SUM(d0050) FROM d_bumon"
            MySQL_SQL = MySQL_SQL & " WHERE chain = " & M_ONPHRUSR.CHAIN
            If strDATE1 = strDATE2 Then
                MySQL_SQL = MySQL_SQL & "   %a% edate =  '" & SQL_ESC(strDATE1) & "'"
            Else
                MySQL_SQL = MySQL_SQL & "   %a% edate >= '" & SQL_ESC(strDATE1) & "'"
                MySQL_SQL = MySQL_SQL & "   %a% edate <= '" & SQL_ESC(strDATE2) & "'"
            End If
            MySQL_SQL = MySQL_SQL & " GROUP BY userid, bumon, d0010"
            MySQL_SQL = MySQL_SQL & " ORDER BY userid, bumon, d0010"
            frm09OnRegiDB.ShowDialog()

            For I = 1 To MySQL_CNT - 2
                BUFF = Split(MySQL_REC(I), "<>")
                ReDim Preserve D_BUMON_TB(I - 1)
                D_BUMON_TB(I - 1).TENPO = BUFF(0)
                D_BUMON_TB(I - 1).BUMON = BUFF(1)
                D_BUMON_TB(I - 1).D0010 = BUFF(2)
                D_BUMON_TB(I - 1).D0020 = BUFF(3)
                D_BUMON_TB(I - 1).D0030 = BUFF(4)
                D_BUMON_TB(I - 1).D0040 = BUFF(5)
                D_BUMON_TB(I - 1).D0050 = BUFF(6)
            Next
            D_BUMON_CNT = MySQL_CNT - 2

            D_BUMON_GETALL = True
        Catch ex As Exception
            ERROR_MESSAGE("", "D_BUMON_GETALL", ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Lists each product code sold in the range once, with its name and department from m_syohin,
    ''' into M_ITEM_TB (D0010, D0020, D0070).
    ''' </summary>
    Function D_TANPIN_GOUKEI(ByVal strDATE1 As String,
                             ByVal strDATE2 As String) As Boolean

        Dim BUFF() As String

        D_TANPIN_GOUKEI = False
        Try

            MySQL_MODE = "select"
            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "SELECT"
            MySQL_SQL = MySQL_SQL & "  d_tanpin.plucd"
            MySQL_SQL = MySQL_SQL & ", m_syohin.itmname"
            MySQL_SQL = MySQL_SQL & ", m_syohin.itmbumon"
            MySQL_SQL = MySQL_SQL & "  FROM d_tanpin LEFT JOIN m_syohin ON d_tanpin.plucd = m_syohin.itmcode"
            MySQL_SQL = MySQL_SQL & " WHERE d_tanpin.chain = " & M_ONPHRUSR.CHAIN
            ' Because this test is in WHERE, a d_tanpin row with no matching m_syohin has a NULL
            ' name and drops out, as does a product whose name is empty.
            MySQL_SQL = MySQL_SQL & "   %a% m_syohin.itmname <> ''"
            If strDATE1 = strDATE2 Then
                MySQL_SQL = MySQL_SQL & "   %a% d_tanpin.edate =  '" & SQL_ESC(strDATE1) & "'"
            Else
                MySQL_SQL = MySQL_SQL & "   %a% d_tanpin.edate >= '" & SQL_ESC(strDATE1) & "'"
                MySQL_SQL = MySQL_SQL & "   %a% d_tanpin.edate <= '" & SQL_ESC(strDATE2) & "'"
            End If
            MySQL_SQL = MySQL_SQL & " GROUP BY d_tanpin.plucd, m_syohin.itmname, m_syohin.itmbumon"
            frm09OnRegiDB.ShowDialog()

            For I = 1 To MySQL_CNT - 2
                BUFF = Split(MySQL_REC(I), "<>")
                ReDim Preserve M_ITEM_TB(I - 1)
                M_ITEM_TB(I - 1).D0010 = BUFF(0)
                M_ITEM_TB(I - 1).D0020 = BUFF(1)
                M_ITEM_TB(I - 1).D0070 = BUFF(2)
            Next
            M_ITEM_CNT = MySQL_CNT - 2

            D_TANPIN_GOUKEI = True
        Catch ex As Exception
            ERROR_MESSAGE("", "D_TANPIN_GOUKEI", ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Sums d0010 to d0040 per product and store over the range into D_TANPIN_TB, taking the
    ''' product name PLUNA from M_ITEM.D0020.
    ''' </summary>
    Function D_TANPIN_GETALL(ByVal strDATE1 As String,
                             ByVal strDATE2 As String) As Boolean

        Dim BUFF() As String

        D_TANPIN_GETALL = False
        Try

            MySQL_MODE = "select"
            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "SELECT"
            MySQL_SQL = MySQL_SQL & "  d_tanpin.userid"
            MySQL_SQL = MySQL_SQL & ", d_tanpin.plucd"
            MySQL_SQL = MySQL_SQL & ", SUM(d_tanpin.d0010) AS s0010"
            MySQL_SQL = MySQL_SQL & ", SUM(d_tanpin.d0020) AS s0020"
            MySQL_SQL = MySQL_SQL & ", SUM(d_tanpin.d0030) AS s0030"
            MySQL_SQL = MySQL_SQL & ", SUM(d_tanpin.d0040) AS s0040"
            MySQL_SQL = MySQL_SQL & ", M_ITEM.D0020"
            ' The join matches on both chain and product code, so a name comes only from the
            ' M_ITEM row of the same chain.
            MySQL_SQL = MySQL_SQL & "  FROM d_tanpin LEFT Join M_ITEM On d_tanpin.chain = M_ITEM.chain %a% d_tanpin.plucd = M_ITEM.D0010"
            MySQL_SQL = MySQL_SQL & " WHERE d_tanpin.chain = " & M_ONPHRUSR.CHAIN
            If strDATE1 = strDATE2 Then
                MySQL_SQL = MySQL_SQL & "   %a% d_tanpin.edate =  '" & SQL_ESC(strDATE1) & "'"
            Else
                MySQL_SQL = MySQL_SQL & "   %a% d_tanpin.edate >= '" & SQL_ESC(strDATE1) & "'"
                MySQL_SQL = MySQL_SQL & "   %a% d_tanpin.edate <= '" & SQL_ESC(strDATE2) & "'"
            End If
            MySQL_SQL = MySQL_SQL & " GROUP BY d_tanpin.plucd, d_tanpin.userid, M_ITEM.D0020"
            ' Ordering by product and then store keeps every store's row for one product together.
            MySQL_SQL = MySQL_SQL & " ORDER BY d_tanpin.plucd, d_tanpin.userid"
            frm09OnRegiDB.ShowDialog()

            For I = 1 To MySQL_CNT - 2
                BUFF = Split(MySQL_REC(I), "<>")
                ReDim Preserve D_TANPIN_TB(I - 1)
                D_TANPIN_TB(I - 1).USERID = BUFF(0)
                D_TANPIN_TB(I - 1).PLUCD = BUFF(1)
                D_TANPIN_TB(I - 1).D0010 = BUFF(2)
                D_TANPIN_TB(I - 1).D0020 = BUFF(3)
                D_TANPIN_TB(I - 1).D0030 = BUFF(4)
                D_TANPIN_TB(I - 1).D0040 = BUFF(5)
                D_TANPIN_TB(I - 1).PLUNA = BUFF(6)
            Next
            D_TANPIN_CNT = MySQL_CNT - 2

            D_TANPIN_GETALL = True
        Catch ex As Exception
            ERROR_MESSAGE("", "D_TANPIN_GETALL", ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Collects the distinct time slots in d_jikan for the range into M_JIKANTAI; an intUSERID of 0
    ''' or below includes all stores.
    ''' </summary>
    Function D_JIKANTAI_GOUKEI(ByVal strDATE1 As String,
                               ByVal strDATE2 As String,
                               ByVal intUSERID As Integer) As Boolean

        Dim BUFF() As String

        D_JIKANTAI_GOUKEI = False
        Try

            MySQL_MODE = "select"
            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "SELECT jikan FROM d_jikan"
            MySQL_SQL = MySQL_SQL & " WHERE chain = " & M_ONPHRUSR.CHAIN
            If strDATE1 = strDATE2 Then
                MySQL_SQL = MySQL_SQL & "   %a% edate =  '" & SQL_ESC(strDATE1) & "'"
            Else
                MySQL_SQL = MySQL_SQL & "   %a% edate >= '" & SQL_ESC(strDATE1) & "'"
                MySQL_SQL = MySQL_SQL & "   %a% edate <= '" & SQL_ESC(strDATE2) & "'"
            End If
            ' Here only a positive user ID filters, whereas D_TENPO_GETALL filters on any nonzero
            ' value.
            If intUSERID > 0 Then
                MySQL_SQL = MySQL_SQL & "   %a% userid =  " & intUSERID
            End If
            MySQL_SQL = MySQL_SQL & " GROUP BY jikan"
            frm09OnRegiDB.ShowDialog()

            For I = 1 To MySQL_CNT - 2
                BUFF = Split(MySQL_REC(I), "<>")
                ReDim Preserve M_JIKANTAI(I - 1)
                M_JIKANTAI(I - 1) = BUFF(0)
            Next
            M_JIKANTAI_CNT = MySQL_CNT - 2

            D_JIKANTAI_GOUKEI = True
        Catch ex As Exception
            ERROR_MESSAGE("", "D_JIKANTAI_GOUKEI", ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Sums d0010 to d0050 per store and time slot over the range into D_JIKANTAI_TB, with the same
    ''' store filter as D_JIKANTAI_GOUKEI and no ORDER BY.
    ''' </summary>
    Function D_JIKANTAI_GETALL(ByVal strDATE1 As String,
                               ByVal strDATE2 As String,
                               ByVal intUSERID As Integer) As Boolean

        Dim BUFF() As String

        D_JIKANTAI_GETALL = False
        Try

            MySQL_MODE = "select"
            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "SELECT userid, jikan, SUM(d0010), SUM(d0020), SUM(d0030), SUM(d0040), SUM(d0050) FROM d_jikan"
            MySQL_SQL = MySQL_SQL & " WHERE chain = " & M_ONPHRUSR.CHAIN
            If strDATE1 = strDATE2 Then
                MySQL_SQL = MySQL_SQL & "   %a% edate =  '" & SQL_ESC(strDATE1) & "'"
            Else
                MySQL_SQL = MySQL_SQL & "   %a% edate >= '" & SQL_ESC(strDATE1) & "'"
                MySQL_SQL = MySQL_SQL & "   %a% edate <= '" & SQL_ESC(strDATE2) & "'"
            End If
            If intUSERID > 0 Then
                MySQL_SQL = MySQL_SQL & "   %a% userid =  " & intUSERID
            End If
            MySQL_SQL = MySQL_SQL & " GROUP BY userid, jikan"
            frm09OnRegiDB.ShowDialog()

            For I = 1 To MySQL_CNT - 2
                BUFF = Split(MySQL_REC(I), "<>")
                ReDim Preserve D_JIKANTAI_TB(I - 1)
                D_JIKANTAI_TB(I - 1).USERID = BUFF(0)
                D_JIKANTAI_TB(I - 1).JIKAN = BUFF(1)
                D_JIKANTAI_TB(I - 1).D0010 = BUFF(2)
                D_JIKANTAI_TB(I - 1).D0020 = BUFF(3)
                D_JIKANTAI_TB(I - 1).D0030 = BUFF(4)
                D_JIKANTAI_TB(I - 1).D0040 = BUFF(5)
                D_JIKANTAI_TB(I - 1).D0050 = BUFF(6)
            Next
            D_JIKANTAI_CNT = MySQL_CNT - 2

            D_JIKANTAI_GETALL = True
        Catch ex As Exception
            ERROR_MESSAGE("", "D_JIKANTAI_GETALL", ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Queues statements in MySQL_SQL_TB and sends them once intSEND are waiting; an empty strSQL
    ''' flushes whatever is queued. Example with intSEND 100: calls 1 to 99 only queue, call 100
    ''' sends, and a final call with "" sends any remainder.
    ''' </summary>
    Function MySQL_SQL_SET(ByVal strTABLE As String,
                           ByVal strSQL As String,
                           ByVal intSEND As Integer) As Boolean

        MySQL_SQL_SET = False
        MySQL_MODE = "mline"

        ' A flush with nothing queued succeeds without showing the dialog.
        If strSQL = "" Then
            If MySQL_SQL_CNT <= 0 Then
                MySQL_SQL_SET = True
                Exit Function
            End If
        Else
            ' Statements append after the current MySQL_SQL_CNT, so the queue keeps growing across
            ' calls until a send succeeds; M_BMNGR_UPLORD and M_BUMON_UPLORD rebuild this same
            ' array from index 0.
            ReDim Preserve MySQL_SQL_TB(MySQL_SQL_CNT)
            MySQL_SQL_TB(MySQL_SQL_CNT) = strSQL
            MySQL_SQL_CNT = MySQL_SQL_CNT + 1
            If MySQL_SQL_CNT < intSEND Then
                MySQL_SQL_SET = True
                Exit Function
            End If
        End If

        ' Up to six attempts are made: the first plus five retries, each retry following a
        ' one-second Thread.Sleep that blocks the calling thread.
        Dim RETRY As Integer = 0
        Do
            frm09OnRegiDB.ShowDialog()
            ' Batch success is read from the last reply row, not from row 0 as for single
            ' statements.
            If MySQL_REC(MySQL_CNT - 1) = MySQL_OK Then
                TraceOut(strTABLE & "のアップロードに成功しました。", 0)
                ' The queue is emptied only after success; after the final failure MySQL_SQL_CNT
                ' stays as it was, so the same statements go out again on the next send.
                MySQL_SQL_CNT = 0
                MySQL_SQL_SET = True
                Exit Function
            End If
            If RETRY >= 5 Then
                Exit Do
            End If
            RETRY = RETRY + 1
            System.Threading.Thread.Sleep(1000)
        Loop

        ' Logs the failure with the table name, and the function returns False.
        TraceOut(strTABLE & "のアップロードに失敗しました。", 0)

    End Function
#End Region


End Module
