' Builds SQL text and display strings for the rest of the program from module-level state. The SQL
' builders read the shared records DM_KNJA and DM_RZPT, pass text fields through SQL_STR to double
' single quotes, and splice numeric fields in unquoted, so callers fill those records first and
' run the returned statement themselves. Two date-keyed tables, ZEI_LIST and WAREKI_LIST, are
' looked up the same way: take the last entry whose start date is not after the given yyyymmdd
' date. MAKE_ZEI must run before CAL_ZEI, and WAREKI_LIST must be filled before the era formatters
' are used. Most routines catch their own exceptions, log them and return whatever text they had
' built so far, often an empty string.
Option Strict Off
Option Explicit On
Module mod79MPOSMSY

	'変数定義

	Public MSYDB_FILE As String
	Public MSYDB_CONNECT As String
	Public MSYDB_FILE_TEMP As String
	Public MSYDB_CONNECT_TEMP As String


	''' <summary>
	''' Row layout whose comments give each column's database type; every field is held as text,
	''' including the MONEY column.
	''' </summary>
	Public Structure NYUKIN_TBL_REC
		Dim D0010 As String 'VARCHAR(4),
		Dim D0020 As String 'VARCHAR(1),
		Dim D0030 As String 'VARCHAR(8),
		Dim D0040 As String 'VARCHAR(6),
		Dim D0050 As String 'VARCHAR(4),
		Dim D0060 As String 'VarChar(6),
		Dim D0070 As String 'VarChar(1),
		Dim D0080 As String 'VarChar(3),
		Dim D0081 As String 'VARCHAR(4),
		Dim D0090 As String 'VARCHAR(1),
		Dim D0100 As String 'VARCHAR(1),
		Dim D0110 As String 'VARCHAR(1),
		Dim D0120 As String 'VARCHAR(1),
		Dim D0121 As String 'VARCHAR(1),
		Dim D0122 As String 'VARCHAR(1),
		Dim D0129 As String 'VARchar(1),
		Dim D0130 As String 'VarChar(4),
		Dim D0140 As String 'VARCHAR(6),
		Dim D0150 As String 'MONEY,
		Dim D0160 As String 'VARCHAR(100),
		Dim D0170 As String 'VARCHAR(6),
		Dim D0171 As String 'varchar(11)
		Dim D0180 As String 'VARCHAR(1),
		Dim D0181 As String 'varchar(4)
		Dim D0200 As String '        VARCHAR                1 D0200 R 照合状況
		Dim D0210 As String '        VARCHAR                1 D0210 スペース
		Dim D0220 As String '        VARCHAR                1 D0220 スペース
		Dim D0230 As String '        varchar             1024 D0023 レセプト等備考項目
		Dim D0240 As String '        varchar             1024 D0024 被保険者証記号
		Dim D0250 As String '        varchar             1024 D0022 送信時患者名
		Dim D0260 As String '        varchar             1024 D0020 請求人番号
		Dim D0270 As String '        varchar             1024 D0021 診療年月
		Dim D0280 As String '        varchar              128 D0030 事故発生日時
		Dim D0290 As String '        varchar                1 D0700 未収管理対象
		Dim D0300 As String '        varchar             1024 D0025 被保険者証番号
	End Structure
	''' <summary>
	''' Single working copy of the record above, private to this module.
	''' </summary>
	Private NYUKIN_TBL As NYUKIN_TBL_REC
	Private NYUKIN_TBL_CNT As Integer
	''' <summary>
	''' Variant of the row layout with many columns typed as Integer for numeric handling, plus the
	''' extra working fields wKB and wMISYU.
	''' </summary>
	Public Structure NYUKIN_TBL_REC2
		Dim D0010 As String 'VARCHAR(4),
		Dim D0020 As String 'VARCHAR(1),
		Dim D0030 As Integer 'VARCHAR(8),
		Dim D0040 As Integer 'VARCHAR(6),
		Dim D0050 As Integer 'VARCHAR(4),
		Dim D0060 As String 'VarChar(6),
		Dim D0070 As String 'VarChar(1),
		Dim D0080 As String 'VarChar(3),
		Dim D0081 As String 'VARCHAR(4),
		Dim D0090 As Integer 'VARCHAR(1),
		Dim D0100 As Integer 'VARCHAR(1),
		Dim D0110 As Integer 'VARCHAR(1),
		Dim D0120 As Integer 'VARCHAR(1),
		Dim D0121 As Integer 'VARCHAR(1),
		Dim D0122 As Integer 'VARCHAR(1),
		Dim D0129 As String 'VARCHAR(1),
		Dim D0130 As String 'VarChar(4),
		Dim D0140 As Integer 'VARCHAR(6),
		Dim D0150 As String 'MONEY,
		Dim D0160 As Integer 'VARCHAR(100),
		Dim D0170 As String 'VARCHAR(6),
		Dim D0171 As String 'VARCHAR(11),
		Dim D0180 As String 'VARCHAR(1),
		Dim D0181 As String 'VARCHAR(4)
		Dim wKB As String
		Dim wMISYU As Integer
		Dim D0200 As Integer '        VARCHAR                1 D0200 R 照合状況
		Dim D0210 As Integer '        VARCHAR                1 D0210 スペース
		Dim D0220 As String '        VARCHAR                1 D0220 スペース
		Dim D0230 As String '        VARCHAR                1 D0230 スペース
		Dim D0240 As Integer '        VARCHAR                1 D0240 スペース
		Dim D0250 As Integer '        VARCHAR                1 D0250 スペース
		Dim D0260 As Integer '        VARCHAR                1 D0260 スペース
		Dim D0270 As Integer '        VARCHAR                1 D0270 スペース
		Dim D0280 As Integer '        VARCHAR                1 D0280 スペース
		Dim D0290 As String '        VARCHAR                1 D0290 スペース
		Dim D0300 As String '        VARCHAR                1 D0300 スペース
	End Structure
	Private NYUKIN_TBL2() As NYUKIN_TBL_REC2
	Private NYUKIN_TBL_CNT2 As Integer
	''' <summary>
	''' Row layout held entirely as strings; the comments give each column's database type.
	''' </summary>
	Public Structure UOTC_TBL_REC
		Dim D0010 As String     'VARCHAR(4),
		Dim D0020 As String     'VARCHAR(3),
		Dim D0030 As String     'VARCHAR(8),
		Dim D0040 As String     'varchar(2) /VARCHAR(2),
		Dim D0041 As String 'VARCHAR(2),
		Dim D0050 As String     'VARCHAR(6),
		Dim D0060 As String     'VARCHAR(6),
		Dim D0070 As String     'VARCHAR(6),
		Dim D0080 As String     'VARCHAR(6),
		Dim D0090 As String     'VARCHAR(6),
		Dim D0100 As String     'VARCHAR(6),
		Dim D0110 As String     'VARCHAR(6),
		Dim D0910 As String '        VARCHAR             1024 D0910 受付番号
		Dim D0911 As String
		Dim D0920 As String '        VARCHAR             1024 D0920 調剤送付
		Dim D0921 As String 'var(1024)

	End Structure
	Private UOTC_TBL As UOTC_TBL_REC

	''' <summary>
	''' One era entry: the date it starts as yyyymmdd text, and three spellings of its name that
	''' GET_GENGOU_NAME chooses between.
	''' </summary>
	Public Structure WAREKI_LIST_REC
		Dim YYYYMMDD As String
		Dim W_NAME As String
		Dim W_RYAKU As String
		Dim W_KIGO As String
	End Structure
	''' <summary>
	''' Ordered by start date; the lookups compare dates as strings, so YYYYMMDD must be eight
	''' digits for the order to hold.
	''' </summary>
	Public WAREKI_LIST() As WAREKI_LIST_REC
	Public WAREKI_LIST_CNT As Integer

	''' <summary>
	''' One rate entry: the yyyymmdd date it takes effect and its value as text.
	''' </summary>
	Public Structure ZEI_LIST_REC
		Dim YYYYMMDD As String
		Dim W_ZEI As String
	End Structure
	''' <summary>
	''' Filled by MAKE_ZEI; ZEI_LIST_CNT holds the last valid index, not the number of entries.
	''' </summary>
	Public ZEI_LIST() As ZEI_LIST_REC
	Public ZEI_LIST_CNT As Integer

	Public Structure D_UKNJ_REC
		Dim K_CD As String
		Dim S_CD As String
		Dim S_DAY As String
		Dim S_HOU As String
		Dim C_DAY As String
		Dim C_TIM As String
		Dim U_DAY As String
		Dim U_TIM As String
		Dim K_KANA1 As String
		Dim K_KANA2 As String
		Dim K_KANJI As String
		Dim SELKB As String
	End Structure

	Public Structure W_UKNJ_REC
		Dim K_CD As String
		Dim S_CD As String
		Dim K_KANJI As String
		Dim K_KANA1 As String
		Dim SELKB As String
	End Structure
	Public W_UKNJ As W_UKNJ_REC
	Public W_UKNJ_TB() As W_UKNJ_REC
	Public W_UKNJ_CNT As Short
	Public W_UKNJ_SEL_TB() As W_UKNJ_REC
	Public W_UKNJ_SEL_CNT As Integer

	''' <summary>
	''' Parses the comma-separated "yyyymmdd value" pairs in PARA2 of system table entry 21 into
	''' ZEI_LIST. For the built-in default the result is ZEI_LIST(0) = {19970401, "5"}, ZEI_LIST(1)
	''' = {20140401, "8"}, and ZEI_LIST_CNT = 1.
	''' </summary>
	Public Sub MAKE_ZEI()
		Dim wSysP1() As String
		Dim wSysP2() As String
		Dim wSysP As String
		Dim wIDX As Integer = 0
		ZEI_LIST_CNT = 0
		Try
			' An empty parameter falls back to the built-in two-entry list.
			If (M_SYSF_TB(21).PARA2.Length = 0) Then
				wSysP = "19970401 5,20140401 8"
			Else
				wSysP = M_SYSF_TB(21).PARA2.Trim
			End If
			wSysP1 = wSysP.Split(",")
			' A single entry, with no comma, is also replaced by the default, so the table always
			' has at least two rows.
			If (wSysP1.Length < 2) Then
				wSysP = "19970401 5,20140401 8"
				wSysP1 = wSysP.Split(",")
			End If
			ZEI_LIST_CNT = wSysP1.Length
			ZEI_LIST_CNT = ZEI_LIST_CNT - 1
			ReDim ZEI_LIST(ZEI_LIST_CNT)
			For wIDX = 0 To ZEI_LIST_CNT
				' Each pair is split on a space. A pair with no space throws when index 1 is read;
				' the catch logs it, leaving the earlier rows filled and ZEI_LIST_CNT already set.
				wSysP2 = wSysP1(wIDX).Trim.Split(" ")
				ZEI_LIST(wIDX).YYYYMMDD = wSysP2(0)
				ZEI_LIST(wIDX).W_ZEI = wSysP2(1)
			Next wIDX
		Catch ex As Exception
			TraceOut("MAKE_ZEI:★例外エラー " & ex.Message, 0)
		End Try
	End Sub

	''' <summary>
	''' Returns the value of the last ZEI_LIST entry dated on or before iSeireki. With the default
	''' table, "20150101" runs past both rows, wIDX ends at 2, steps back to 1 and gives "8";
	''' "20000101" stops at index 1 and steps back to 0, giving "5".
	''' </summary>
	Public Function CAL_ZEI(iSeireki As String) As String
		Dim wZEI As String
		Dim wIDX As Integer
		Try
			' The scan starts at 1, so a date earlier than every entry still resolves to entry 0.
			For wIDX = 1 To ZEI_LIST_CNT
				If (ZEI_LIST(wIDX).YYYYMMDD > iSeireki) Then
					Exit For
				End If
			Next wIDX
			wIDX = wIDX - 1
			wZEI = ZEI_LIST(wIDX).W_ZEI
		Catch ex As Exception
			TraceOut("CAL_ZEI:★例外エラー " & ex.Message, 0)
			' If the lookup throws, for example because MAKE_ZEI has not run, PARA1 of the same
			' system entry is returned.
			wZEI = M_SYSF_TB(21).PARA1
		End Try
		Return wZEI
	End Function

	''' <summary>
	''' Doubles each single quote so the value can sit inside a quoted SQL literal; Nothing becomes
	''' an empty string.
	''' </summary>
	Private Function SQL_STR(iValue As String) As String
		If (iValue Is Nothing) Then
			Return ""
		End If
		Return iValue.Replace("'", "''")
	End Function

	''' <summary>
	''' Builds an INSERT for DM_KNJA from the shared DM_KNJA record. D0010 and D0120 go in unquoted,
	''' so they must already hold numeric text.
	''' </summary>
	Public Function GET_KANJA_TBL_INSERT_SQL() As String
		Dim wSQL As String

		wSQL = "INSERT INTO DM_KNJA "
		wSQL = wSQL & "( D0010, D0020, D0021, D0030, D0040, D0050, D0060, D0061, D0070, D0080, D0085, D0090, D0100"
		wSQL = wSQL & ", D0101, D0110, D0111, D0120, D0130, D0140, D0150, D0160) "

		wSQL = wSQL & "VALUES ( "
		wSQL = wSQL & "  " & DM_KNJA.D0010
		wSQL = wSQL & ",'" & SQL_STR(DM_KNJA.D0020) & "'"
		wSQL = wSQL & ",'" & SQL_STR(DM_KNJA.D0021) & "'"
		wSQL = wSQL & ",'" & SQL_STR(DM_KNJA.D0030) & "'"
		wSQL = wSQL & ",'" & SQL_STR(DM_KNJA.D0040) & "'"
		wSQL = wSQL & ",'" & SQL_STR(DM_KNJA.D0050) & "'"
		wSQL = wSQL & ",'" & SQL_STR(DM_KNJA.D0060) & "'"
		wSQL = wSQL & ",'" & SQL_STR(DM_KNJA.D0061) & "'"
		wSQL = wSQL & ",'" & SQL_STR(DM_KNJA.D0070) & "'"
		wSQL = wSQL & ",'" & SQL_STR(DM_KNJA.D0080) & "'"
		wSQL = wSQL & ",'" & SQL_STR(DM_KNJA.D0085) & "'"
		wSQL = wSQL & ",'" & SQL_STR(DM_KNJA.D0090) & "'"
		wSQL = wSQL & ",'" & SQL_STR(DM_KNJA.D0100) & "'"
		wSQL = wSQL & ",'" & SQL_STR(DM_KNJA.D0101) & "'"
		wSQL = wSQL & ",'" & SQL_STR(DM_KNJA.D0110) & "'"
		wSQL = wSQL & ",'" & SQL_STR(DM_KNJA.D0111) & "'"
		wSQL = wSQL & ", " & DM_KNJA.D0120  '被保険者証番号
		' Values are matched by position: this literal 0 fills D0130, and the three empty strings
		' that follow fill D0140, D0150 and D0160.
		wSQL = wSQL & ", 0"                 '国保者同一世帯数
		wSQL = wSQL & ",''"     '現住所・郵便番号
		wSQL = wSQL & ",''"     '現住所・ＴＥＬ
		wSQL = wSQL & ",''"     '現住所・青色連番
		wSQL = wSQL & ")"
		GET_KANJA_TBL_INSERT_SQL = wSQL
	End Function

	''' <summary>
	''' Builds an UPDATE keyed only on D0010. D0100, D0101 and D0120 are not in the SET list, so an
	''' update leaves those columns as they were.
	''' </summary>
	Public Function GET_KANJA_TBL_UPDATE_SQL() As String
		Dim wSQL As String

		wSQL = "UPDATE DM_KNJA SET "
		wSQL = wSQL & "D0020 = '" & SQL_STR(DM_KNJA.D0020) & "',"
		wSQL = wSQL & "D0021 = '" & SQL_STR(DM_KNJA.D0021) & "',"
		wSQL = wSQL & "D0030 = '" & SQL_STR(DM_KNJA.D0030) & "',"
		wSQL = wSQL & "D0040 = '" & SQL_STR(DM_KNJA.D0040) & "',"
		wSQL = wSQL & "D0050 = '" & SQL_STR(DM_KNJA.D0050) & "',"
		'氏名漢字は更新しない
		'NSIPSは氏名が異なったら更新されるとは限らないため
		wSQL = wSQL & "D0060 = '" & SQL_STR(DM_KNJA.D0060) & "',"
		wSQL = wSQL & "D0061 = '" & SQL_STR(DM_KNJA.D0061) & "',"
		wSQL = wSQL & "D0070 = '" & SQL_STR(DM_KNJA.D0070) & "',"
		wSQL = wSQL & "D0080 = '" & SQL_STR(DM_KNJA.D0080) & "',"
		wSQL = wSQL & "D0085 = '" & SQL_STR(DM_KNJA.D0085) & "',"
		wSQL = wSQL & "D0090 = '" & SQL_STR(DM_KNJA.D0090) & "',"
		wSQL = wSQL & "D0110 = '" & SQL_STR(DM_KNJA.D0110) & "',"
		wSQL = wSQL & "D0111 = '" & SQL_STR(DM_KNJA.D0111) & "' "
		wSQL = wSQL & " WHERE "
		wSQL = wSQL & "D0010 =  " & DM_KNJA.D0010
		GET_KANJA_TBL_UPDATE_SQL = wSQL
	End Function
	''' <summary>
	''' Builds an INSERT for DM_RZPT from the shared DM_RZPT record, matching values to the column
	''' list by position. On an exception the error is shown and the partly built string is
	''' returned.
	''' </summary>
	Public Function DM_RZPT_INS() As String
		Dim wSQL As String = ""

		Try
			wSQL = "INSERT INTO DM_RZPT "
			wSQL = wSQL & "( TENPO, D0010, D0020, D0030, D0031, D0040, D0050, D0060, D0065, D0070, D0080, D0090, D0100, D0110, D0120"
			wSQL = wSQL & ", D0121, D0122, D0130, D0140, D0150, D0160, D0170, D0180, D0185, D0190, D0200, D0210, D0220, D0225, D0230, D0235"
			wSQL = wSQL & ", D0240, D1010, D1020, D1030, D1040, D1050, D1060, D1070, D1080, D1090, D1100, D1110, D1120, D1130 "
			wSQL = wSQL & ") "

			wSQL = wSQL & "VALUES ( "
			wSQL = wSQL & "  " & DM_RZPT.TENPO
			wSQL = wSQL & ", " & DM_RZPT.D0010
			wSQL = wSQL & ",'" & SQL_STR(DM_RZPT.D0020) & "'"      '患者コード
			wSQL = wSQL & ",'" & SQL_STR(DM_RZPT.D0030) & "'"      '枝番
			wSQL = wSQL & ",'" & SQL_STR(DM_RZPT.D0031) & "'"      '枝番
			wSQL = wSQL & ",'" & SQL_STR(DM_RZPT.D0040) & "'"      '社保
			wSQL = wSQL & ",'" & SQL_STR(DM_RZPT.D0050) & "'"      '公１
			wSQL = wSQL & ",'" & SQL_STR(DM_RZPT.D0060) & "'"      '備考
			wSQL = wSQL & ", " & DM_RZPT.D0065            '公1負担率
			wSQL = wSQL & ",'" & SQL_STR(DM_RZPT.D0070) & "'"      '特条記号
			wSQL = wSQL & ", " & DM_RZPT.D0080            '請求段階
			wSQL = wSQL & ", " & DM_RZPT.D0090            '社保点数
			wSQL = wSQL & ", " & DM_RZPT.D0100            'NSIPS保険者種別コード
			wSQL = wSQL & ", " & DM_RZPT.D0110            '食事回数
			wSQL = wSQL & ", " & DM_RZPT.D0120            '請求区分
			wSQL = wSQL & ", " & DM_RZPT.D0121            '再請求区分
			wSQL = wSQL & ", " & DM_RZPT.D0122            '再請求区分
			wSQL = wSQL & ", " & DM_RZPT.D0130            '請求区分
			wSQL = wSQL & ", " & DM_RZPT.D0140            '発行区分
			wSQL = wSQL & ", " & DM_RZPT.D0150            '診療年月
			wSQL = wSQL & ", " & DM_RZPT.D0160            '入院中止区分親情報
			wSQL = wSQL & ", " & DM_RZPT.D0170            '請求年月
			wSQL = wSQL & ", " & DM_RZPT.D0180            '資料作成日
			wSQL = wSQL & ", " & DM_RZPT.D0185
			' D0190 is always written as '0' here rather than taken from the record.
			wSQL = wSQL & ",'0'"
			wSQL = wSQL & ",'" & SQL_STR(DM_RZPT.D0200) & "'"      '薬品代割合
			' Always '0' on insert, although DM_RZPT_UPD later writes DM_RZPT.D0210 into this
			' column.
			wSQL = wSQL & ",'0'"     '初再診料割合
			wSQL = wSQL & ",'" & SQL_STR(DM_RZPT.D0220) & "'"      '処置割合
			wSQL = wSQL & ",'" & SQL_STR(DM_RZPT.D0225) & "'"      '処置率補正
			wSQL = wSQL & ",'" & SQL_STR(DM_RZPT.D0230) & "'"      '請求先公費負担名
			wSQL = wSQL & ",'" & SQL_STR(DM_RZPT.D0235) & "'"      '請求先公費負者番号
			wSQL = wSQL & ", " & DM_RZPT.D0240            '請求先公費負担率
			wSQL = wSQL & ", " & DM_RZPT.D1010            '症状詳記インデックス
			wSQL = wSQL & ", " & DM_RZPT.D1020
			wSQL = wSQL & ", " & DM_RZPT.D1030
			wSQL = wSQL & ",'" & SQL_STR(DM_RZPT.D1040) & "'"
			wSQL = wSQL & ",'" & SQL_STR(DM_RZPT.D1050) & "'"
			wSQL = wSQL & ",'" & SQL_STR(DM_RZPT.D1060) & "'"
			wSQL = wSQL & ",'" & SQL_STR(DM_RZPT.D1070) & "'"
			wSQL = wSQL & ", 0"							  '優先区分設定区分
			wSQL = wSQL & ", " & DM_RZPT.D1080            '自費算定項目数
			wSQL = wSQL & ", 0"							  'NSIPSレセプト送信区分
			wSQL = wSQL & ", 0"							  '在宅移行有無区分
			wSQL = wSQL & ",''"		'順位選択法１
			wSQL = wSQL & ",''"		'順位選択法２
			wSQL = wSQL & ")"
		Catch ex As Exception
			ERROR_MESSAGE("", "", ex.Message)
		End Try
		Return wSQL
	End Function
	''' <summary>
	''' Builds an UPDATE for DM_RZPT keyed on D0010 plus D0020. D0220 and D0225 are set only at
	''' insert time. The catch is empty, so a failure returns a partial string without any message.
	''' </summary>
	Public Function DM_RZPT_UPD() As String
		Dim wSQL As String = ""
		'DM_RZPT.TENPOは更新しない
		Try
			wSQL = "UPDATE DM_RZPT SET"
			wSQL = wSQL & " D0030 = '" & SQL_STR(DM_RZPT.D0030) & "'"		  '枝番
			wSQL = wSQL & ",D0031 = '" & SQL_STR(DM_RZPT.D0031) & "'"		  '枝番
			wSQL = wSQL & ",D0040 = '" & SQL_STR(DM_RZPT.D0040) & "'"	'社保
			wSQL = wSQL & ",D0050 = '" & SQL_STR(DM_RZPT.D0050) & "'"	'公１
			wSQL = wSQL & ",D0060 = '" & SQL_STR(DM_RZPT.D0060) & "'"		'備考
			wSQL = wSQL & ",D0065 =  " & DM_RZPT.D0065			'公1負担率
			wSQL = wSQL & ",D0070 = '" & SQL_STR(DM_RZPT.D0070) & "'"		'特条記号
			wSQL = wSQL & ",D0080 =  " & DM_RZPT.D0080			'請求段階
			wSQL = wSQL & ",D0090 =  " & DM_RZPT.D0090			'社保点数
			wSQL = wSQL & ",D0100 =  " & DM_RZPT.D0100			'NSIPS保険者種別コード
			wSQL = wSQL & ",D0110 =  " & DM_RZPT.D0110			'食事回数
			wSQL = wSQL & ",D0120 =  " & DM_RZPT.D0120			'請求区分
			wSQL = wSQL & ",D0121 =  " & DM_RZPT.D0121			'請求区分
			wSQL = wSQL & ",D0122 =  " & DM_RZPT.D0122			'請求区分
			wSQL = wSQL & ",D0130 =  " & DM_RZPT.D0130			'請求区分
			wSQL = wSQL & ",D0140 =  " & DM_RZPT.D0140			'発行区分
			wSQL = wSQL & ",D0150 =  " & DM_RZPT.D0150			'診療年月
			wSQL = wSQL & ",D0160 =  " & DM_RZPT.D0160			'入院中止区分親情報
			wSQL = wSQL & ",D0170 =  " & DM_RZPT.D0170			'請求年月
			wSQL = wSQL & ",D0180 =  " & DM_RZPT.D0180			'資料作成日
			wSQL = wSQL & ",D0185 =  " & DM_RZPT.D0185
			wSQL = wSQL & ",D0200 = '" & SQL_STR(DM_RZPT.D0200) & "'"	'薬品代割合
			wSQL = wSQL & ",D0210 = '" & SQL_STR(DM_RZPT.D0210) & "'"	'初再診料割合
			wSQL = wSQL & ",D0230 = '" & SQL_STR(DM_RZPT.D0230) & "'"	'請求先公費負担名
			wSQL = wSQL & ",D0235 = '" & SQL_STR(DM_RZPT.D0235) & "'"	'請求先公費負者者名
			wSQL = wSQL & ",D0240 =  " & DM_RZPT.D0240		    '請求先公費負担率
			wSQL = wSQL & ",D1010 =  " & DM_RZPT.D1010	    	'症状詳記インデックス
			wSQL = wSQL & ",D1020 =  " & DM_RZPT.D1020
			wSQL = wSQL & ",D1030 =  " & DM_RZPT.D1030
			wSQL = wSQL & ",D1040 = '" & SQL_STR(DM_RZPT.D1040) & "'"
			wSQL = wSQL & ",D1050 = '" & SQL_STR(DM_RZPT.D1050) & "'"
			wSQL = wSQL & ",D1060 = '" & SQL_STR(DM_RZPT.D1060) & "'"
			wSQL = wSQL & ",D1070 = '" & SQL_STR(DM_RZPT.D1070) & "'"
			wSQL = wSQL & " WHERE D0010 =  " & DM_RZPT.D0010
			wSQL = wSQL & "   AND D0020 = '" & SQL_STR(DM_RZPT.D0020) & "'"
		Catch ex As Exception
		End Try
		Return wSQL
	End Function
	''' <summary>
	''' Builds an UPDATE of D1120 and D1130 for the row keyed by D0010 and D0020. The result is True
	''' only when building reaches the end without an exception.
	''' </summary>
	Public Function DM_RZPT_UPD_RIYU() As Boolean
		Dim wSQL As String = ""
		DM_RZPT_UPD_RIYU = False
		Try
			wSQL = "UPDATE DM_RZPT SET" _
						& " D1120 = '" & SQL_STR(DM_RZPT.D1120) & "'" _
						& ",D1130 = '" & SQL_STR(DM_RZPT.D1130) & "'" _
						& " WHERE D0010 =  " & DM_RZPT.D0010 _
						& "   AND D0020 = '" & SQL_STR(DM_RZPT.D0020) & "'"
			DM_RZPT_UPD_RIYU = True
		Catch ex As Exception
		End Try
	End Function
	''' <summary>
	''' Builds a grouped query over the D_UMEI rows joined to D_UTRI on the three-column key. Only
	''' groups whose D0150 total is non-zero are kept.
	''' </summary>
	Public Function GET_NYUKIN_TBL_EXIST_SQL(iSyohouData As DM_RZPT_REC) As String
		Dim wSQL As String = ""
		wSQL = ""
		wSQL = wSQL & "SELECT D_UMEI.D1000, D_UMEI.D1020, D_UTRI.D0040, SUM(D_UMEI.D0150) As G0150"
		wSQL = wSQL & "  From D_UMEI INNER Join D_UTRI On (D_UMEI.D0030 = D_UTRI.D0030) And (D_UMEI.D0020 = D_UTRI.D0020) And (D_UMEI.D0010 = D_UTRI.D0010)"
		wSQL = wSQL & " Group By D_UMEI.D1000, D_UMEI.D1020, D_UTRI.D0040"
		wSQL = wSQL & " HAVING SUM(D_UMEI.D0150) <> 0"
		' These filters sit in HAVING rather than WHERE. That works because D1000 and D1020 are
		' grouping columns: the text key is matched against the record's D0020 and the numeric key
		' against its D0010.
		wSQL = wSQL & "    AND D_UMEI.D1000 = '" & SQL_STR(iSyohouData.D0020) & "' "
		wSQL = wSQL & "    AND D_UMEI.D1020 =  " & iSyohouData.D0010
		GET_NYUKIN_TBL_EXIST_SQL = wSQL
	End Function
	''' <summary>
	''' Converts an 8-digit yyyymmdd date into era form using WAREKI_LIST. iGNameFlg picks which
	''' spelling of the era name is used, and iType picks the layout. On error the message is shown
	''' and an empty string is returned.
	''' </summary>
	Public Function EDIT_WAREKI(iSeireki As String, iGNameFlg As Integer, Optional iType As Integer = 0) As String
		Dim strSEIREKI As String = ""
		Dim strGENGOU As String = ""
		Dim lYear As Integer
		Dim lYear_m As Integer
		Dim strYear As String
		Dim wIDX As Integer = 0
		Dim wSep As String = ""
		Try
			For wIDX = 1 To WAREKI_LIST_CNT
				If (WAREKI_LIST(wIDX).YYYYMMDD > iSeireki) Then
					Exit For
				End If
			Next wIDX
			' After the scan wIDX points one past the matching era, or to WAREKI_LIST_CNT + 1 if
			' the date is after every start date; stepping back gives the entry in effect.
			wIDX = wIDX - 1
			strGENGOU = GET_GENGOU_NAME(wIDX, iGNameFlg)

			' Era year = Gregorian year minus (start year - 1). For an era starting 20100401, a
			' date 20120715 gives 2012 - 2009 = 3, formatted as "03". This uses only the start
			' year, so dates earlier in that same calendar year still count as year 1.
			lYear_m = Integer.Parse(WAREKI_LIST(wIDX).YYYYMMDD.Substring(0, 4)) - 1
			lYear = CInt(Integer.Parse(iSeireki.Substring(0, 4)))

			strYear = String.Format("{0:D2}", lYear - lYear_m)
			' Type 0 is the one-line form name+"03年07月15日". Type 1 breaks the line after the year.
			' Type 2 is like type 1 but drops era and year when the year matches SYS_EDATE. Type 3
			' is the slash form. Any other value falls back to type 0.
			Select Case iType
				Case 0
					strSEIREKI = strGENGOU & strYear & "年" & iSeireki.Substring(4, 2) & "月" & iSeireki.Substring(6, 2) & "日"
				Case 1
					' The indent before the month line shrinks with the name spelling: four spaces
					' for flag 0, two for flag 1, one otherwise.
					If (iGNameFlg = 0) Then
						wSep = "    "
					ElseIf (iGNameFlg = 1) Then
						wSep = "  "
					Else
						wSep = " "
					End If
					strSEIREKI = strGENGOU & strYear & "年" & vbCrLf & wSep & iSeireki.Substring(4, 2) & "月" & iSeireki.Substring(6, 2) & "日"
				Case 2
					If (iGNameFlg = 0) Then
						wSep = "    "
					ElseIf (iGNameFlg = 1) Then
						wSep = "  "
					Else
						wSep = " "
					End If
					'同年の場合は年を省略する
					If (SYS_EDATE.Substring(0, 4) = iSeireki.Substring(0, 4)) Then
						strSEIREKI = wSep & iSeireki.Substring(4, 2) & "月" & iSeireki.Substring(6, 2) & "日"
					Else
						strSEIREKI = strGENGOU & strYear & "年" & vbCrLf & wSep & iSeireki.Substring(4, 2) & "月" & iSeireki.Substring(6, 2) & "日"
					End If
				Case 3
					strSEIREKI = strGENGOU & strYear & "/" & iSeireki.Substring(4, 2) & "/" & iSeireki.Substring(6, 2)

				Case Else
					strSEIREKI = strGENGOU & strYear & "年" & iSeireki.Substring(4, 2) & "月" & iSeireki.Substring(6, 2) & "日"
			End Select
		Catch ex As Exception
			ERROR_MESSAGE("", "EDIT_WAREKI", ex.Message)
		End Try
		Return (strSEIREKI)
	End Function
	''' <summary>
	''' Returns only the two-digit era year for iSeireki, using the same lookup and arithmetic as
	''' EDIT_WAREKI, or an empty string on error.
	''' </summary>
	Public Function SEL_NENGO(iSeireki As String, iGNameFlg As Integer) As String
		Dim iYear As Integer
		Dim iYear_m As Integer
		Dim iYearS As String = ""
		Dim wIDX As Integer = 0
		Try
			For wIDX = 1 To WAREKI_LIST_CNT
				If (WAREKI_LIST(wIDX).YYYYMMDD > iSeireki) Then
					Exit For
				End If
			Next wIDX
			wIDX = wIDX - 1
			Dim strGENGOU As String = GET_GENGOU_NAME(wIDX, iGNameFlg)

			iYear_m = Integer.Parse(WAREKI_LIST(wIDX).YYYYMMDD.Substring(0, 4)) - 1
			iYear = CInt(Integer.Parse(iSeireki.Substring(0, 4)))
			iYearS = String.Format("{0:D2}", iYear - iYear_m)

		Catch ex As Exception
			ERROR_MESSAGE("", "SEL_NENGO", ex.Message)
		End Try
		Return (iYearS)
	End Function
	''' <summary>
	''' Flag 0 returns W_NAME, flag 1 returns W_RYAKU, and any other value returns W_KIGO. An index
	''' outside the list is caught and gives an empty string.
	''' </summary>
	Public Function GET_GENGOU_NAME(iSysIndex As Integer, iGNameFlg As Integer) As String
		Dim strGENGOU As String = ""
		Try
			If (iGNameFlg = 0) Then
				strGENGOU = WAREKI_LIST(iSysIndex).W_NAME

			ElseIf (iGNameFlg = 1) Then
				strGENGOU = WAREKI_LIST(iSysIndex).W_RYAKU
			Else
				strGENGOU = WAREKI_LIST(iSysIndex).W_KIGO
			End If
		Catch ex As Exception
			ERROR_MESSAGE("", "GET_GENGOU_NAME", ex.Message)
		End Try
		Return (strGENGOU)
	End Function
	''' <summary>
	''' Maps a one-character category code to a label padded with full-width spaces to a common
	''' width for fixed layouts. "A" has its own unpadded label, and unknown codes give a dash
	''' placeholder.
	''' </summary>
	Public Function EDIT_HIYOU_KUBUN(iKubun As String) As String
		Dim strHIYOU_KUBUN As String = ""
		Try
			If (iKubun = "0") Then
				strHIYOU_KUBUN = "　      　"
			ElseIf (iKubun = "1") Then
				strHIYOU_KUBUN = "　 社保 　"
			ElseIf (iKubun = "2") Then
				strHIYOU_KUBUN = " 　国保 　"
			ElseIf (iKubun = "3") Then
				strHIYOU_KUBUN = "　 労災 　"
			ElseIf (iKubun = "4") Then
				strHIYOU_KUBUN = "　 自賠 　"
			ElseIf (iKubun = "5") Then
				strHIYOU_KUBUN = "　 公害 　"
			ElseIf (iKubun = "6") Then
				strHIYOU_KUBUN = "　 自費 　"
			ElseIf (iKubun = "7") Then
				strHIYOU_KUBUN = "　 介護 　"
			ElseIf (iKubun = "A") Then
				strHIYOU_KUBUN = "後期高齢者"
			Else
				strHIYOU_KUBUN = "　　－　　"
			End If
		Catch ex As Exception
			ERROR_MESSAGE("", "EDIT_HIYOU_KUBUN", ex.Message)
		End Try
		Return (strHIYOU_KUBUN)
	End Function

	''' <summary>
	''' Short unpadded labels for the same codes. "0" and any unknown code both give the same "その他"
	''' text.
	''' </summary>
	Public Function DSP_HIYOU_KUBUN(iKubun As String) As String
		Dim strHIYOU_KUBUN As String = ""
		Try
			If (iKubun = "0") Then
				strHIYOU_KUBUN = "その他"
			ElseIf (iKubun = "1") Then
				strHIYOU_KUBUN = "社保"
			ElseIf (iKubun = "2") Then
				strHIYOU_KUBUN = "国保"
			ElseIf (iKubun = "3") Then
				strHIYOU_KUBUN = "労災"
			ElseIf (iKubun = "4") Then
				strHIYOU_KUBUN = "自賠"
			ElseIf (iKubun = "5") Then
				strHIYOU_KUBUN = "公害"
			ElseIf (iKubun = "6") Then
				strHIYOU_KUBUN = "自費"
			ElseIf (iKubun = "7") Then
				strHIYOU_KUBUN = "介護"
			ElseIf (iKubun = "A") Then
				strHIYOU_KUBUN = "後高"
			Else
				strHIYOU_KUBUN = "その他"
			End If
		Catch ex As Exception
			ERROR_MESSAGE("", "DSP_HIYOU_KUBUN", ex.Message)
		End Try
		Return (strHIYOU_KUBUN)
	End Function
	''' <summary>
	''' Divides the ratio by ten and converts the digits to full-width: "30" gives 3, then "３割", and
	''' "25" gives "２．５割". Non-numeric input is converted implicitly and throws, leaving only "割".
	''' </summary>
	Public Function EDIT_HUTAN_WARIAI(iWariai As String) As String
		Dim str0 As String = "割"
		Dim tmp0 As Decimal
		Try
			tmp0 = Decimal.Divide(iWariai, 10)
			Dim strWariai As String
			strWariai = StrConv(tmp0.ToString, VbStrConv.Wide)
			str0 = strWariai & "割"
		Catch ex As Exception
			ERROR_MESSAGE("", "EDIT_HUTAN_WARIAI", ex.Message)
		End Try
		Return (str0)
	End Function

	''' <summary>
	''' Same conversion, but wrapped in parentheses, and an empty string or "0" returns an empty
	''' string instead of a ratio.
	''' </summary>
	Public Function DSP_HUTAN_WARIAI(iWariai As String) As String
		Dim tmp0 As Decimal
		DSP_HUTAN_WARIAI = ""
		Try
			If (iWariai = "" Or iWariai = "0") Then
				DSP_HUTAN_WARIAI = ""
			Else
				tmp0 = Decimal.Divide(iWariai, 10)
				Dim strWariai As String
				strWariai = StrConv(tmp0.ToString, VbStrConv.Wide)
				DSP_HUTAN_WARIAI = "(" & strWariai & "割)"
			End If
		Catch ex As Exception
			ERROR_MESSAGE("", "DSP_HUTAN_WARIAI", ex.Message)
		End Try
	End Function

	''' <summary>
	''' Half-width variant that always shows one decimal place: "30" gives "3.0割" and "5" gives
	''' "0.5割".
	''' </summary>
	Public Function EDIT_HUTAN_WARIAI_HAN(iWariai As String) As String
		Dim str0 As String = "割"
		Dim tmp0 As Decimal
		Try
			tmp0 = Decimal.Divide(iWariai, 10)
			Dim strWariai As String
			strWariai = Format(tmp0, "#0.0")
			str0 = strWariai & "割"
		Catch ex As Exception
			ERROR_MESSAGE("", "EDIT_HUTAN_WARIAI", ex.Message)
		End Try
		Return (str0)
	End Function

	''' <summary>
	''' Re-spells the era of an already-converted date. It expects a two-character era name at 0–1,
	''' the year at 2–3, the month at 5–6 and the day at 8–9, and returns name+year/month/day in the
	''' spelling chosen by iGNameFlg.
	''' </summary>
	Public Function EDIT_WAREKI2(iWareki As String, iGNameFlg As Integer) As String
		Dim strSEIREKI As String = ""
		Dim strGENGOU As String
		Dim lNEN As String
		Dim lGETSU As String
		Dim lHI As String
		Dim wIDX As Integer = 0
		Try
			Dim wGengou As String = iWareki.Substring(0, 2)
			lNEN = iWareki.Substring(2, 2)
			lGETSU = iWareki.Substring(5, 2)
			lHI = iWareki.Substring(8, 2)
			' The era text may match any of the three spellings. If none matches, the loop ends
			' with wIDX = WAREKI_LIST_CNT and that entry is used.
			For wIDX = 0 To WAREKI_LIST_CNT - 1
				If (wGengou = WAREKI_LIST(wIDX).W_NAME) Or (wGengou = WAREKI_LIST(wIDX).W_RYAKU) Or (wGengou = WAREKI_LIST(wIDX).W_KIGO) Then
					Exit For
				End If
			Next wIDX
			strGENGOU = GET_GENGOU_NAME(wIDX, iGNameFlg)

			strSEIREKI = strGENGOU & lNEN & "/" & lGETSU & "/" & lHI
		Catch ex As Exception
			ERROR_MESSAGE("", "EDIT_WAREKI2", ex.Message)
		End Try
		Return (strSEIREKI)
	End Function

End Module
