''' <summary>
''' Holds the program's process-wide state as public module fields: installation and log paths,
''' report and print layout tables, staff records, payment and change amounts, local service
''' addresses and ports, and input and return slots for individual screens. A Module is shared, so
''' each field has one copy per process that any code reads or writes directly. A value set by one
''' screen therefore stays until something overwrites it. Fields without an initializer start as
''' Nothing, 0 or False, and the dynamic arrays need ReDim before any element is touched.
''' Initializers run in declaration order, which the path fields near the end rely on.
''' </summary>
Module mod00MAIN
    ''' <summary>
    ''' No initializer, so it is False until startup code assigns it.
    ''' </summary>
    Public SYS_KAIHATSU_MODE As Boolean     'ミニ窓口システムモード True=開発用　False=納品用 
    Public SYS_CHAIN_CODE As Integer        'チェーンコード
    Public SYS_CompanyName As String        '全体システム名称

    Public SYS_ProductName As String        'プロダクト名
    ''' <summary>
    ''' Path strings are Nothing until assigned; the &amp; operator treats Nothing as an empty
    ''' string, so joining a file name onto an unset path yields a bare relative name rather than an
    ''' error.
    ''' </summary>
    Public SYS_BIN_PATH As String           '実行モジュールパス
    Public SYS_LOG_PATH As String           'ログ出力用パス
    Public SYS_NER_PATH As String           'データベースホルダーパス
    Public SYS_UPD_PATH As String           'プログラムバージョンアップ用搬入モジュールパス
    Public SYS_IMG_PATH As String           'イメージファイル格納パス
    Public SYS_MAILADDR As String           'メール送信者アドレス
    '----------- change 2024/03/27 START ----------- 
    Public SYS_PROD_NAME As String       'プロダクトメール件名前方固定値
    '----------- change 2024/03/27 E N D ----------- 
    Public SYS_PC_NAME As String            'セットアップした端末名
    Public SYS_AP_VERSION As String         'ASPのバージョン
    Public SYS_MY_IPADDRESS As String       'このPCのIPアドレス
    Public SYS_POS_KOSEI As String
    Public SYS_USERID As String


    ''' <summary>
    ''' Unlike SYS_CompanyName, these two carry initial values and can be read before any setup code
    ''' runs.
    ''' </summary>
    Public SYS_CompanyName_RENNORIO As String = "合同会社サンプル企画"
    Public SYS_CompanyName_JALRAVIA As String = "株式会社見本商事"

    '===================================================================
    Public Structure SYS_REPORT_REC                 '縦罫線構造体
        ''' <summary>
        ''' SYS_REPORT_REC is a value-type Structure, so its elements sit inline in
        ''' SYS_REPORT_KOUTB. Assigning through the array index, as in SYS_REPORT_KOUTB(i, j).KNAME
        ''' = x, changes the table in place. Copying an element into a local variable and editing
        ''' that copy leaves the table unchanged.
        ''' </summary>
        Public KNAME As String                      '項目名
        Public KNAM2 As String                      '項目名２
        Public KSIZE As Integer                     '項目幅（文字数）
        Public HTYPE As Integer                     '項目線の形態
        Public KTYPE As Integer                     '位置 0=左 １＝中央 2=右
        Public KESEN As Integer                     '罫線
    End Structure
    ''' <summary>
    ''' Declared without bounds, so it is Nothing until a ReDim sets both dimensions, and indexing
    ''' it earlier throws. ReDim Preserve can only change the last dimension, so the first bound
    ''' must be right from the first ReDim.
    ''' </summary>
    Public SYS_REPORT_KOUTB(,) As SYS_REPORT_REC    'レポート項目、罫線制御テーブル

    Public SYS_REPORT_HEADER As Integer             '明細行の行数
    Public SYS_REPORT_KOUSU As Integer              '項目の数
    ''' <summary>
    ''' Also undimensioned; like SYS_REPORT_KOUTB it must be given both bounds before any row is
    ''' written.
    ''' </summary>
    Public SYS_REPORT_SEIGYO(,) As String           '行制御文字列 1,0=全　1=下段 ,n=項目区分１～３ 2=挿入区分１～３
    ''' <summary>
    ''' Three-dimensional and undimensioned; ReDim Preserve can grow only the third dimension, so
    ''' the first two sizes must be known when it is first dimensioned.
    ''' </summary>
    Public SYS_REPORT_GYOTB(,,) As String           '明細行出力項目配列
    Public SYS_REPORT_GYOSU As Integer              '明細行数
    Public SYS_REPORT_GYOHABA As Integer            '明細行項目幅
    Public SYS_REPORT_GYOMAX As Integer             '[1枚の帳票に綴ることのできる行数] 13×PAGEMAX
    Public SYS_REPORT_TATE_PAGEMAX As Integer       '[縦のページ数]
    Public SYS_REPORT_LINEHD As Integer             '[縦方向開始行] 
    Public SYS_REPORT_TENMAX As Integer             '[1枚に綴る店舗数]
    Public SYS_REPORT_YOKO_PAGESU As Integer        '[横方向ページ数]
    Public SYS_REPORT_TENPO As Integer              'この窓口に対する契約件数
    Public SYS_REPORT_HGYOSU As Integer
    '----------------------------------------------
    Public SYS_REPORT_KIKAN_SDATE As String         'レポート出力期間　開始日
    Public SYS_REPORT_KIKAN_EdATE As String         'レポート出力期間　終了日
    Public SYS_REPORT_JOKEN As String               '集計基本区分 集計する日付を返す 1=開始日ベース　2=終了日ベース　3=指定月ベース
    Public SYS_REPORT_JOKEN_KUBUN As String         '集計指定　 [0]=日傾向[見出しあり] [1]=曜日傾向　[2]=時間傾向
    Public SYS_REPORT_JOKEN_FROM As String          '1=開始日ベース 2=終了日ベース 3=指定月ベース(B1=年月)
    Public SYS_REPORT_JOKEN_TO As String            '1=開始月(B2=年月)
    Public SYS_REPORT_JOKEN_TENBAN As Integer       '項目１ 全部　窓口番号　条件区分
    Public SYS_REPORT_JOKEN_USERID As Integer       '項目2　全体　担当者コード
    Public SYS_REPORT_JOKEN_TENMEI As String        '項目3　[全部]　表示名
    Public SYS_REPORT_TITLE As String               'タイトル
    Public SYS_REPORT_ERROR As String

    Public SYS_REPORT_SDATE As String
    Public SYS_REPORT_EDATE As String
    Public SYS_REPORT_HANNI As String
    Public SYS_REPORT_TANNI As String

    Public SYS_REPORT_MINDATE As String
    Public SYS_REPORT_MAXDATE As String

    Public SYS_REPORT_PAPER_SIZE As String
    Public SYS_REPORT_PAPER_MUKI As String
    '----------- change 2024/03/27 START ----------- 
    Public SYS_REPORT_KOUTB_CNT() As Integer
    '----------- change 2024/03/27 E N D -----------

    '2020/03/29 ライセンス対応---------------------------------------------------
    Public SYS_LOGINDAT1 As String      'ログインデータ
    Public SYS_LOGINDAT2 As Integer = 0
    '----------------------------------------------------------------------------
    Public SYS_MODE As Short                        '0=GET　1=POST
    Public SYS_FUGOU As Short                       '+-符号
    '----------------------------------------------------------------------------
    Public SYS_NYUSYUKIN_STS As Boolean             '入出金発行時　印刷中止確認　True=要確認　False=処理連続
    Public SYS_POINT_KAGEN_STS As Boolean           'ポイント下限額発行時 True=発行不要 False=発行必要
    '----------------------------------------------------------------------------
    Public SYS_EDATE As String
    Public SYS_EDATE2 As String
    Public SYS_YDATE As String
    Public SYS_TDATE As String
    Public SYS_EDATE_JYOTAI As String
    Public SYS_EDATE_KEKKA As String
    ''' <summary>
    ''' Date-time and sequence values for messages are held as strings, so leading zeros and fixed
    ''' widths survive, which an Integer would lose.
    ''' </summary>
    Public SYS_NDATE1 As String                     '電文通信用　日付(CCYYMMDD)時分秒６けた
    Public SYS_NDATE2 As String                     '電文通信用　通番
    Public SYS_KIRIKAE_TIME As String               '切替え副端末ダウンロード時刻
    '----------------------------------------------------------------------------
    Public SYS_REGKBN As Short                      '0=領収607待ち, 1=領収完了処理中, 2=完了
    '----------------------------------------------------------------------------
    Public SYS_NYUSYUKIN_TORIKESHI As Short         '返品・取消時 入出金コード
    '----------------------------------------------------------------------------
    Public SYS_TRAINING As Boolean                  '研修モード　True=能動、False=通常運用
    '---------------------------------------------------------------
    Public SYS_DL_URL As String                     'プログラム配信元
    Public SYS_DL_NEWVER As String                  '配信ファイル名
    '----------------------------------------------------------------------------
    Public SYS_ERR_MSG As String                    '画面に表示するエラーメッセージ
    '----------------------------------------------------------------------------
    Public SYS_FORM_NAME As String                  '最後に表示したFMxx画面名
    Public SYS_FORM_NAME_SAVE As String             'メニューページ待避
    Public SYS_FORM_NAME_SAV2 As String             '合計算式画面呼び出し元待避
    Public SYS_HELP_NAME As String              'ヘルプ表示時の呼び出し関数名
    Public SYS_HELP_HTML As String              'ヘルプ　ＨＴＭＬ　ファイル格納パス名を返す
    '----------------------------------------------------------------------------
    Public SYS_DBM_PATH As String               'バックアップ/復元ファイル格納先パス
    Public SYS_BACKUP_FILE As String            'バックアップファイル名
    Public SYS_BACKUP_PATH As String
    ''' <summary>
    ''' Nothing until written; VB string comparison treats Nothing as equal to "" but not to "0", so
    ''' a test for "0" is False before the flag is first assigned.
    ''' </summary>
    Public SYS_BACKUP As String                 'バックアップ済みフラグ　０＝未　１＝済み
    '----------------------------------------------------------------------------
    Public SYS_IMP_NAME As String               '再インポートファイル名
    Public SYS_IMP_RET As String                '戻り値
    Public SYS_IMP_FILE As String               '再インポートファイル名フルパス
    Public SYS_IMP_KBN1 As String               '再インポート区分１　１～13
    Public SYS_IMP_KBN2 As String               '再インポート区分２　２～★　半角空白不可
    '----------------------------------------------------------------------------
    Public SYS_KAISETSU As Integer = 0              '帳票開設用
    '----------------------------------------------------------------------------負担額計算前結果
    Public SYS_SEISAN_KAIJYO As Integer = 0          '請求金額からの再計算
    Public SYS_SEISAN_KEKKA As String = ""           '清算金額　再計算結果＝TRUE
    '----------------------------------------------------------------------------
    Public SYS_TANTOU_KENGEN As Short           '担当者権限
    ''' <summary>
    ''' Initialized to "", so the blank retrieval mode applies until a caller sets another value.
    ''' </summary>
    Public SYS_TANTOU_MODE As String = ""       '担当者取得方法 空白 or 'R'
    Public SYS_TANTOU_KEKKA As String           '担当者呼び出し戻り値　空白=リターンキー or 'F2'=キャンセル
    Public SYS_TANTOU As mod74DBマスタ定義.M_TANT_REC        '担当者マスタレコード
    Public SYS_TANTOU_NEW As mod74DBマスタ定義.M_TANT_REC    '新担当者マスタレコード
    Public SYS_TANTOU_BACK As mod74DBマスタ定義.M_TANT_REC   '旧担当者マスタレコード
    Public SYS_TANTOU_BACK2 As mod74DBマスタ定義.M_TANT_REC  '保留2用
    '----------------------------------------------------------------------------
    Public SYS_TSURISEN As String = "0"         '釣銭用合計額
    ''' <summary>
    ''' Integer, so sums beyond 2,147,483,647 raise OverflowException, because VB checks integer
    ''' arithmetic by default.
    ''' </summary>
    Public SYS_TSURISEN_GAKU As Integer            ' 釣銭領収金額
    Public SYS_TSURISEN_KEKKA As String         ' 釣銭算出結果　空白=NG
    '----------------------------------------------------------------------------
    Public SYS_RESNO As Short                   'レシートNo.
    '----------------------------------------------------------------------------
    Public SYS_TENKEN_KUBUN As Short            '点検モード　0=なし, 1=内部点検,2=閲覧点検
    Public SYS_TENKEN_REPORT_NO As Integer      '出力帳票区分 10x=NTT、 20x=NSIPS
    Public SYS_TENKEN_REPORT_NAME As String     '出力帳票区分
    Public SYS_TENKEN_PRINT As Short
    Public SYS_TENKEN_WIDTH As Short
    '----------------------------------------------------------------------------
    Public SYS_SUBDSP_KUBUN As Integer          '2画面区分
    Public SYS_SUBDSP_URIA3 As Integer             '請求金額
    Public SYS_SUBDSP_AZUKN As Integer             'お預り金額
    Public SYS_SUBDSP_TSURI As Integer             'お釣り金額
    ''' <summary>
    ''' Screen geometry fields are Integer and 0 until assigned, so a window placed before they are
    ''' set gets zero position and size.
    ''' </summary>
    Public SYS_SUBDSP_TOP As Integer               'サブ画面表示サイズ
    Public SYS_SUBDSP_LEFT As Integer             'サブ画面表示サイズ
    Public SYS_SUBDSP_WIDTH As Integer             'サブ画面表示サイズ
    Public SYS_SUBDSP_HEIGHT As Integer             'サブ画面表示サイズ
    Public SYS_BACK_TOP As Integer
    Public SYS_BACK_LEFT As Integer
    '----------------------------------------------------------------------------
    Public SYS_POINT_ID As String               'アダプタ区分（開設・取消共通）
    Public SYS_POINT As Integer                 'ポイント数
    Public SYS_POINT_RITSU As Integer           'ポイント付与率
    '----------------------------------------------------------------------------
    Public SYS_TENKEY_KBN As String             '呼び出し区分　１＝返品確認
    Public SYS_TENKEY_MSG As String             'メッセージ１
    Public SYS_TENKEY_VAL As String             '初期設定値
    ''' <summary>
    ''' As a module field this result keeps its last value between uses, so a reader cannot tell a
    ''' fresh result from an old one unless the field is cleared before each call; the same holds
    ''' for SYS_KANAKEY_RET.
    ''' </summary>
    Public SYS_TENKEY_RET As String             '戻り値
    '----------------------------------------------------------------------------
    Public SYS_KANAKEY_KBN As String             '呼び出し区分　１＝返品確認
    Public SYS_KANAKEY_MSG As String             'メッセージ１
    Public SYS_KANAKEY_VAL As String             '初期設定値
    Public SYS_KANAKEY_RET As String             '戻り値
    '----------------------------------------------------------------------------
    Public SYS_SIHARAI_MEISYO As String         '支払名称
    '----------------------------------------------------------------------------
    Public SYS_PRINT_JYOKEN As String            '集計基本区分 集計する日付を返す 1=開始日ベース　2=終了日ベース　3=指定月ベース
    Public SYS_PRINT_JYOKEN1 As String            '項目1 全部　窓口番号　条
    Public SYS_PRINT_JYOKEN2 As String            '項目2　全体　担当者コード
    Public SYS_PRINT_ERROR As String
    Public SYS_PRINT_SDATE As String
    Public SYS_PRINT_EDATE As String
    Public SYS_PRINT_HANNI As String
    Public SYS_PRINT_TANNI As String
    Public SYS_PRINT_TOP As Integer
    Public SYS_VARSION_UP As Boolean            '搬入直後処理中 True、False=作動中
    Public SYS_VARUP_FILENAME As String         'バージョンアップ中のテーブル名
    Public SYS_DBMGR_RECV As String 'HTTP受信結果
    Public SYS_DBMGR_VERSION As String 'データベースバージョン
    Public SYS_DBMGR_KANRYO As String 'バージョンアップ処理完了
    Public SYS_NIPPOU_KUBUN As String '売上方法区分
    Public SYS_REPORT_KINOU As String '帳票画面機能
    '----------- change 2024/02/14 START ----------- 
    Public MySQL_OK As String = "ＳＱＬ実行完了"
    Public MySQL_MODE As String
    Public MySQL_SQL As String
    ''' <summary>
    ''' MySQL_SQL_TB and MySQL_REC are Nothing until ReDim. Their counters MySQL_SQL_CNT and
    ''' MySQL_CNT are separate fields, and nothing here ties a counter to its array's length, so
    ''' whoever fills an array must keep its counter in step.
    ''' </summary>
    Public MySQL_SQL_TB() As String
    Public MySQL_SQL_CNT As Integer
    Public MySQL_REC() As String
    Public MySQL_CNT As Integer
    '----------- change 2024/02/14 E N D -----------

    '------------------------------------------------------------------------
    Public SYS_PRINT_HEADER As Integer            '明細行の行数
    Public SYS_PRINT_KOUSU As Integer              '項目の数
    Public SYS_PRINT_PAPER_SIZE As String
    Public SYS_PRINT_PAPER_MUKI As String
    Public SYS_PRINT_GYOSU As Integer              '明細行数
    Public SYS_PRINT_GYOHABA As Integer
    Public SYS_PRINT_GYOMAX As Integer              '[1枚の帳票に綴ることのできる行数] 13×PAGEMAX
    Public SYS_PRINT_TITLE_ICHI As Integer
    '----------------------------------------------------------------------------
    Public SYS_PRINT_GYOSU_RETSU As Integer
    Public SYS_PRINT_TITLE As String            'タイトル
    Public SYS_PRINT_JOKEN As String
    Public SYS_PRINT_DATE As String
    Public SYS_PRINT_COMENT As String
    Public SYS_PRINT_TENMEI As String
    '----------------------------------------------------------------------------
    Public Structure SYS_PRINT_REC                 '縦罫線構造体
        ''' <summary>
        ''' A reduced counterpart of SYS_REPORT_REC with only name, width and alignment; it is also
        ''' a value type, so edits must go through the SYS_PRINT_KOUTB index.
        ''' </summary>
        Public KNAME As String                      '項目名
        Public KSIZE As Integer                     '項目幅（文字数）
        Public KTYPE As Integer                     '位置 0=左 １＝中央 2=右
    End Structure
    '------------------------------------------------------------------------
    Public SYS_PRINT_KOUTB() As SYS_PRINT_REC    'レポート項目、罫線制御テーブル
    '----------------------------------------------------------------------------
    Public SYS_REPORT_WIDTH As Integer = 58
    ''' <summary>
    ''' String "0" rather than Nothing, so a numeric conversion gives 0 instead of failing.
    ''' </summary>
    Public SYS_REPORT_SEISAN As String = "0"
    '----------------------------------------------------------------------------
    'イメージファイル名 選択されたファイル名の戻り値
    Public IMGFILE_NAME_CNT As Short
    Public IMGFILE_NAME_NO As Short
    Public IMGFILE_NAME1_CNT As Short
    Public IMGFILE_NAME1_NO As Short
    Public IMGFILE_NAME2_CNT As Short
    Public IMGFILE_NAME2_NO As Short
    ''' <summary>
    ''' An upper bound of 100 gives 101 entries, indices 0 to 100, in each of these three arrays.
    ''' The _CNT and _NO Short fields are separate and are not checked against that bound here, so
    ''' index 101 throws IndexOutOfRangeException.
    ''' </summary>
    Public IMGFILE_NAME(100) As String            '[100]選択可能数　ファイル名格納
    Public IMGFILE_NAME1(100) As String
    Public IMGFILE_NAME2(100) As String
    '----------------------------------------------------------------------------
    '各画面タイトル行データ
    Public DSPDATA() As String
    '----------------------------------------------------------------------------
    '画面表示時の起動メニューモード
    Public SYS_BLACKBACK_MENU As String
    Public SYS_BLACKBACK_FORM As String
    Public SYS_BLACKBACK_RET As String

    Public SYS_SCREEN_LEFT As Short            'POS画面サイズ
    Public SYS_SCREEN_WIDTH As Short
    Public SYS_SCREEN_HEIGHT As Short
    Public SYS_POS_NO As Short                 'POS番号　中で使用するPOSNoは変数１本にする
    '----------22/12/05 ADD--------------------------------
    Public BACK_POS_NO As Short                 'POS番号　中で使用するPOSNoは変数１本にする
    '------------------------------------------------------
    Public SYS_KIRIKAE_SUMI As Integer = 0 'HTでない時0=Auto運転 1以上=起動時に行う 0以上=終業処理時
    '----------------------------------------------------------------------------
    Public SYS_UPDTIME As String = "" '待ち時間OK/NG 時刻
    Public SYS_SYOKI_STS As String = ""
    ''' <summary>
    ''' Starts at 1, so multiplying by it leaves a value unchanged until another rate is set.
    ''' </summary>
    Public SYS_BAI_RITSU As Double = 1 '倍率
    Public SYS_NSIPS_CHECK As Integer = 0
    ''' <summary>
    ''' All three flags start True, so the related features are on unless startup code turns them
    ''' off.
    ''' </summary>
    Public SYS_PRTOP_KB As Boolean = True
    Public SYS_DRWOP_KB As Boolean = True
    Public SYS_NSIPS_KB As Boolean = True
    '----------------------------------------------------------------------------
    Public SYS_SYS_NAME As String                                 'システム名
    ''' <summary>
    ''' Environ returns an empty string when WINDIR is not defined, which would make SYS_S32_PATH
    ''' just \system32.
    ''' </summary>
    Public SYS_WIN_PATH As String = Environ("WINDIR")            'WindowsのPATH
    ''' <summary>
    ''' Computed once from SYS_WIN_PATH at initialization; it must stay declared after SYS_WIN_PATH,
    ''' since initializers run in textual order. It does not follow later changes to SYS_WIN_PATH.
    ''' </summary>
    Public SYS_S32_PATH As String = SYS_WIN_PATH & "\system32"   'System32のPATH
    ''' <summary>
    ''' A fixed absolute path, independent of the Windows directory found above.
    ''' </summary>
    Public SYS_SYS_PATH As String = "C:\ONRegi"                   'システムPATH
    '----------------------------------------------------------------------------
    Public SYS_DBMGR_PATH As String = ""         'DBMGR
    ''' <summary>
    ''' Loopback address, so by default the manager is reached on this same machine.
    ''' </summary>
    Public SYS_DBMGR_ADDR As String = "127.0.0.1" 'DBMGR
    ''' <summary>
    ''' Port and interval are kept as strings, so they must be converted before numeric use, for
    ''' example when building a socket endpoint.
    ''' </summary>
    Public SYS_DBMGR_PORT As String = "8032"      'DBMGR_PORT
    Public SYS_DBMGR_SLEEP As String = "50"       'DBMGR_SLEEPサービス間隔設定
    Public SYS_DBMGR_ERROR1 As String = ""        'エラーメッセージ１（描画用)
    ''' <summary>
    ''' Two error slots start empty, so a check against "" shows that no error has been recorded.
    ''' </summary>
    Public SYS_DBMGR_ERROR2 As String = ""        'エラーメッセージ２（印字用)
    '----------------------------------------------------------------------------
    'DEVMGR
    Public SYS_DEVMGR_ADDR As String = "127.0.0.1"
    ''' <summary>
    ''' Like the DBMGR port, a string on the loopback address given above.
    ''' </summary>
    Public SYS_DEVMGR_PORT As String = "8034"      'DEVMGR_PORT
    '----------------------------------------------------------------------------
    Public SYS_BACKUP_DATE As String = ""
    '----------------------------------------------------------------------------
    'クリア用
    Public SYS_END_FLAG As String = ""  '入力中止・ＳＥＴUP途中経過対応要
    '----------------------------------------------------------------------------
    '営業日リスト数
    Public SYS_EIGYO_CNT As Integer
    ''' <summary>
    ''' An upper bound of 120 gives 121 slots. SYS_EIGYO_CNT counts the used entries and must stay
    ''' within that bound, or indexing past 120 throws IndexOutOfRangeException.
    ''' </summary>
    Public SYS_EIGYO_YM(120) As String  '営業日リスト　YYYYMMDD
    '----------------------------------------------------------------------------
    Public SYS_KEIYAKU_KIKAN As Integer = 0   'この窓口の運用日数（登録日から起算）
    '----------------------------------------------------------------------------
    Public SYS_KAKE_SIME() As String      '請求関連で必要
    Public SYS_KAKE_SIME_CNT As Integer   '決算用件数　請求関連で必要
    Public SYS_KAKE_SIME_SELECT As String
    '----------------------------------------------------------------------------
    Public K_EDATE1 As String
    Public K_EDATE2 As String
    Public K_RESNO1 As String
    Public K_RESNO2 As String
    Public K_JOUKEN As String       '条件区分
    Public K_MOJI As String
    ''' <summary>
    ''' O_EDATE1 and O_EDATE2 start as "", while the K_ fields above start as Nothing; both compare
    ''' equal to "" in VB, but .Length on a Nothing value throws.
    ''' </summary>
    Public O_EDATE1 As String = ""
    Public O_EDATE2 As String = ""
    '----------------------------------------------------------------------------
    Public SYS_WRIGHT_PATH As String        '領収データ出力PATH
    Public KAIKEI_FILE_NAME As String = ""
    Public KANRYO_FILE_NAME As String = ""
    '締め処理画面充当
    Public SEIKYU_KUBUN As String
    Public SEIKYU_YM As String
    '----------------------------------------------------------------------------
    Public SEL_PRESET_NO As Integer             '着色したプリセット項目No
    Public SYS_KAKE_SIMEBI As String            '決算用
    '----------------------------------------------------------------------------
    Public Structure TRIURI_REC
        ''' <summary>
        ''' Amounts are Long while taxes are Integer, so moving a large amount into a tax field can
        ''' overflow even when the Long field would not.
        ''' </summary>
        Public URIKIN As Long
        Public URIZEI As Integer
        Public HENKIN As Long
        Public HENZEI As Integer
    End Structure
    ''' <summary>
    ''' Three-dimensional and undimensioned; only the last dimension can be grown with ReDim
    ''' Preserve, and TRIZEI_TB likewise needs ReDim before use.
    ''' </summary>
    Public TRIURI_TB(,,) As TRIURI_REC
    Public TRIZEI_TB() As Long
    '----------------------------------------------------------------------------
    Public ERROR_CNT As Short          'エラー行数
    ''' <summary>
    ''' An upper bound of 100 gives 101 messages; ERROR_CNT is a Short counter with no tie to that
    ''' bound here, so the writer must stop at 100.
    ''' </summary>
    Public ERROR_TB(100) As String     'エラーメッセージテーブル
    '----------------------------------------------------------------------------
    '送信処理

    Public SYS_SND_PATH As String           '送信ファイルPATH
    Public SYS_SVR_IPAD As String           'サーバIPアドレス
    Public SYS_SVR_USER As String           'ログインユーザー名
    Public SYS_SVR_PSWD As String           'ログインパスワード
    Public SYS_SVR_PATH As String           'サーバー側のパス
    Public SYS_SEND_ERR As String           '送信結果

    'RESCON　モード切り替え
    Public SYS_RESCON_MODE As Short = 0 '0=使用しない　1=単純RESCON, 2=変換SECOM,3=副端末対応
    Public SYS_RESCON_RENKEI As Short = 0 'RESCON起動、 0=主端末起動 1=副端末起動
    Public SYS_RESCON_GASSAN As Short = 0 '送信待ちなら１　送信済みなら0
    ''' <summary>
    ''' An upper bound of 50 gives 51 entries, indices 0 to 50.
    ''' </summary>
    Public SYS_RESCON_GASSAN_NAIYO(50) As String 'ガッサンリストピックアップ用配列 2025/06/21
    Public SYS_RESCON_GASSAN_CNT As Short = 0 'ガッサン件数 2025/04/10
    Public SYS_RESCON_GASSAN_OTC As Short = 0 'ガッサン件数 2025/04/10
    Public SYS_RESCON_MISYU As Integer = 0 '未収金
    Public SYS_RESCON_MISYU_RET As Integer = 0 '未収金戻り値


    '帳票ヘッダ等
    Public SYS_PRINT_HEADER_A As String = ""
    ''' <summary>
    ''' Fixed-size tables, unlike the report tables above: 501 rows each, and SYS_PRINT_GYOTB has
    ''' 501 rows by 6 columns (0 to 5). They need no ReDim but cannot grow past those bounds.
    ''' </summary>
    Public SYS_PRINT_SEIGYO(500) As String           '行制御文字列 1,0=全　1=下段 ,n=項目区分１～3
    Public SYS_PRINT_BREKE(500) As String           '行制御文字列 1,0=全　1=下段 ,n=項目区分１～3
    Public SYS_PRINT_GYOTB(500, 5) As String           '明細行出力項目配列
    '===================================================================

    Public SYS_IMP_TITLE As String               '表題メッセージ
    Public SYS_IMP_SYSFKEY As Integer            '副画面起動区分
    Public SYS_IMP_KOMOKU_CNT As Integer            '項目の数
    ''' <summary>
    ''' Parallel arrays indexed by the same item number; SYS_IMP_KOMOKU_CNT is the item count, and
    ''' all four must be dimensioned to cover it before any is read.
    ''' </summary>
    Public SYS_IMP_KOMOKU() As String          '項目名
    Public SYS_IMP_HABA() As Integer                '項目幅
    Public SYS_IMP_CSVICHI() As Integer             '元CSV配列位置
    Public SYS_IMP_RYAKU() As Integer            '列出力区分　０＝出力しない　１～９＝出力順
    Public SYS_CSV_SAKUSEI As Integer
    '-----------------------------------------------------------------
    Public frm03HENKOU_SELNO As Short
    ''' <summary>
    ''' Per-screen slots named after each screen, carrying input values and _RET results between a
    ''' screen and its caller. As module fields they keep their last values across openings, so
    ''' stale results persist unless they are reset.
    ''' </summary>
    Public frm14TORIKESHI_MODE As String
    Public frm14TORIKESHI_RESNO As Short
    Public frm14TORIKESHI_RET As String
    Public frm15HENPIN_EDATE As String
    Public frm15HENPIN_POSNO As Short
    Public frm15HENPIN_RESNO As Short
    Public frm15HENPIN_RET As String
    Public frm16YOUSIDOU_HINMEI As String
    Public frm16YOUSIDOU_KUBUN As String
    Public frm16YOUSIDOU_RET As String
    Public frm16YOUSIDOU_PRINT As String
    Public frm18患者検索_KUBUN As String
    Public frm19バーコード設定_KUBUN As String
    Public frm21レシート再印刷_RET As String
    Public frm21レシートNo As Integer
    Public frm76KIHON_RET As String
    Public frm74MNT_RET As String
    Public frm74MNT_JAN As String
    Public frm74MNT_SIR As Integer
    Public frm78KINOU_NO As Short
    Public frm78KINOU_RET As String
    Public frm82INFOX_TSUSIN_KBN As String          '通信区分　
    Public frm82INFOX_TSUSIN_KIN As Integer         '金額
    Public frm82INFOX_TSUSIN_STS As String          '通信結果
    Public frm83バーコードシール_KUBUN As String
    Public frm91KAKUNIN_TITLE As String
    Public frm91KAKUNIN_MSG1 As String
    Public frm91KAKUNIN_MSG2 As String
    Public frm91KAKUNIN_MSG3 As String
    Public frm92KAKUNIN_DEFAULT As String
    Public frm92KAKUNIN_TITLE As String
    Public frm92KAKUNIN_MSG1 As String
    Public frm92KAKUNIN_MSG2 As String
    Public frm92KAKUNIN_MSG3 As String
    Public frm92KAKUNIN_STS As String
    ''' <summary>
    ''' Starts at 0 explicitly, so a horizontal offset applies only when a caller sets it.
    ''' </summary>
    Public frm92KAKUNIN_LEFT As Integer = 0
    Public frm96OFFLINE_RET As String
    Public frm96OFFLINE_KUBUN As Integer
    Public frm21SYOHOU_SYORI As String
    Public frm21SYOHOU_RET As String
    Public frm27SYOHOU_SYORI As String
    Public frm27SYOHOU_RET As String
    Public frm29売掛施設割付_RET As String
    Public frm35SHISETU_STS As String
    Public frm35SHISETU_CD As String
    Public frm35SHISETU_RET As String
    Public frm36KANJA_CD As String
    Public frm36KANJA_NM As String
    Public frm36KANJA_RET As String
    Public frm37SHIME_NO As String
    Public frm37SHIME_STR As String
    Public frm37SHIME_END As String
    Public frm37SHIME_RET As String
    Public frm87BACKGROUND_RET As String
    Public frm87BACKGROUND_MSG1 As String
    Public frm87BACKGROUND_MSG2 As String
    Public frm87BACKGROUND_SYORI As String

    '21/09/24 RESCON * * * * * * * * * * * * * * * *_START * * * * * * * * * * * * * * * * * *

    Public SYS_DEN_NAME As String = "" 'データベースファイル名 'MAINでセット


    Public SYS_CANCEL_KUBUN As Integer = 0    'レシートキャンセル区分

    '--------------------------------------------------------------------



    '----2021/06/21add--------------------------------------------------_START
    'レシートプリンター印字用　２項目テーブル(2段組)
    Public SYS_DEN_KOU1 As String = ""
    ''' <summary>
    ''' Ten label/value pairs numbered 1 to 9 then A; each starts as "", so concatenating an unused
    ''' pair into a line adds no text.
    ''' </summary>
    Public SYS_DEN_VAL1 As String = ""
    Public SYS_DEN_KOU2 As String = ""
    Public SYS_DEN_VAL2 As String = ""
    Public SYS_DEN_KOU3 As String = ""
    Public SYS_DEN_VAL3 As String = ""
    Public SYS_DEN_KOU4 As String = ""
    Public SYS_DEN_VAL4 As String = ""
    Public SYS_DEN_KOU5 As String = ""
    Public SYS_DEN_VAL5 As String = ""
    Public SYS_DEN_KOU6 As String = ""
    Public SYS_DEN_VAL6 As String = ""
    Public SYS_DEN_KOU7 As String = ""
    Public SYS_DEN_VAL7 As String = ""
    Public SYS_DEN_KOU8 As String = ""
    Public SYS_DEN_VAL8 As String = ""
    Public SYS_DEN_KOU9 As String = ""
    Public SYS_DEN_VAL9 As String = ""
    Public SYS_DEN_KOUA As String = ""
    Public SYS_DEN_VALA As String = ""
    '----2021/06/21add--------------------------------------------------_END

    'カレンダー画面
    Public SYS_CALEN_DATE As String
    Public SYS_MSTUPD_FLG As Boolean
    Public SYS_CALENDAR_FROM As String = ""
    Public SYS_CALENDAR_TO As String = ""
    Public SYS_CALENDAR_MSG As String = ""
    ''' <summary>
    ''' Fixed prompt texts, while SYS_CALENDAR_MSG itself starts empty until assigned.
    ''' </summary>
    Public SYS_CALENDAR_MSG1 As String = "日付をタッチして営業日／店休日を設定してください。"
    Public SYS_CALENDAR_MSG2 As String = "日付をタッチして入出庫日を選んでください。"
    Public SYS_CALENDAR_MSG3 As String = "日付をタッチして領収日付を選んでください。"
    Public SYS_CALENDAR_MSG4 As String = "日付をタッチして営業日を選んでください。"
    ''' <summary>
    ''' One character per weekday, starting with Sunday. VB's Weekday returns 1 for Sunday by
    ''' default, so Mid(SYS_YOUBI, Weekday(d), 1) gives the day's character, for example the first
    ''' character for a Sunday.
    ''' </summary>
    Public SYS_YOUBI As String = "日月火水木金土"

    Public SYS_OGENKI_FLG As Boolean
    Public ANBUN_LOG_DSP As Boolean = False

    Public SYS_TAXHEN_KUBUN As String = ""
    Public SYS_TAXHEN_RITSU As String = ""
    Public SYS_TAXHEN_RET As String = ""
End Module
