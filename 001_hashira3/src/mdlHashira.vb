Option Explicit On 


''' <summary>
''' Every member here is Public module state shared by all forms in the namespace.
''' </summary>
Module mdlHashira
	'//=========================================================================================================
	'//
	'//	Module Name	:	Hashira.vbm
	'//
	'//=========================================================================================================

	'//---------------------------------------------------------------
	'//	定数定義
	'//---------------------------------------------------------------
	Public g_AppliTitle As String = "柱抽出ユーティリティ"
	Public Const gc_Tab As String = vbTab '設定ファイルの項目区切り
	''' <summary>
	''' These settings are Public fields, not Const, so any code in the namespace can reassign them
	''' at runtime.
	''' </summary>
	Public g_SetteiNoMax As Integer = 26

	''' <summary>
	''' The extension is stored without a leading dot. Filters and file names built from it must add
	''' the "." themselves.
	''' </summary>
	Public g_Extension As String = "hsr" '柱設定ファイルの拡張子
	Public g_BatTitle As String = "一括処理"          '処理タブの起動項目リスト
	''' <summary>
	''' Also stored without a leading dot, like g_Extension.
	''' </summary>
	Public g_BatExtension As String = "bat"         '一括処理グリッド上の拡張子（書く必要性？）
	Public g_tmpNativeFolder As String = "Hashira"  'ユーザーの一時処理フォルダ名(TEMP)


	'柱設定ファイルデータの保存バージョン
	Public g_HSRSaveVersion As String = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & My.Application.Info.Version.Build
	'変換後ファイルに付け加える文字列
	Public g_OutNameAddChar As String = "_変換後"

	'一括処理ファイル取得時に追加されていくperlパラメータの配列
	Public g_ParaFileList As New List(Of String)
	'一括処理ファイル取得時に使用されたインプットファイルを格納する配列
	Public g_UsedFileList As New ArrayList

	' "<C HSRAUTO>"と"<C /HSRAUTO>"の間を消去する
	Public g_DeleteCommandStart As String = "<C HSRAUTO>"
	Public g_DeleteCommandEnd As String = "<C /HSRAUTO>"

	'//---------------------------------------------------------------
	'//	構造体定義
	'//---------------------------------------------------------------
	'' 前処理変換表
	Public Structure T_BefReplace
		'前処理変換を行うかどうか
		Public P_CB_BeforeReplace As Boolean
		'両前処理変換間の削除
		Public P_CB_BefRepBetweenDelete As Boolean
		'置換対象文字列１の開始文字
		Public P_TB_BefRepStartChara1 As String
		'置換対象文字列１の終了文字
		Public P_TB_BefRepEndChara1 As String
		'置換対象文字列２の開始文字
		Public P_TB_BefRepStartChara2 As String
		'置換対象文字列２の終了文字
		Public P_TB_BefRepEndChara2 As String
		' 両気後グスを同じ置換とする
		Public P_CB_BefRepSameKIGU As Boolean
		' 環境変数変換表を使用する
		Public P_CB_BefRepUseTable As Boolean
		' 前処理変換表ファイル名
		Public P_TB_BefRepUseTableName As String
	End Structure
	Public Structure T_AddHashiraString
		' 両気後グス等間としても文字列を追加する
		Public P_CB_AddHashiraString As Boolean
		' 柱と柱の間と前処理間の削除を同じにする
		Public P_CB_AddHashiraBeforeSet As Boolean
		' 気の柱前置き文字列
		Public P_TB_K_AddHashiraStart As String
		' 気の柱後置き文字列
		Public P_TB_K_AddHashiraEnd As String
		' グスの柱前置き文字列
		Public P_TB_G_AddHashiraStart As String
		' グスの柱後置き文字列
		Public P_TB_G_AddHashiraEnd As String
		' 両気後グスを同じに置き換えを行う
		Public P_CB_AddHashiraSameKIGU As Boolean
	End Structure

	''' <summary>
	''' Row, range and count settings are kept as String, not Integer. They must be parsed before
	''' any numeric use and may be empty or Nothing.
	''' </summary>
	Public Structure T_KG_ParaName
		'取り出し行数
		Public P_Cmb_AbstRow As String
		'出力条件
		Public P_TB_Condition As String
		'出力前文字列
		Public P_TB_Before As String
		'出力後文字列
		Public P_TB_After As String
		'取り出し柱の範囲
		Public P_Cmb_Range As String
		'取り出し柱の個数
		Public P_TB_Count As String

		'取り出し位置のラジオボタン
		'全体 
		Public P_RBtn_AbstAll As Boolean
		'チェックボックスの同時有効化
		Public P_CB_AbstAll As Boolean
		'柱と柱の間 
		Public P_RBtn_AbstSE As Boolean
		'チェックボックスの同時有効化
		Public P_CB_AbstSE As Boolean
		'始めから
		Public P_RBtn_AbstS As Boolean
		'終わり
		Public P_RBtn_AbstE As Boolean

		' 前処理 入力後「 柱内を使う」
		Public P_CB_UseHashira As Boolean
		' 入力後「 柱内を使う」 RadioButton の選択肢
		Public P_RBtn_UseHashira As Integer
		' 入力後「 柱(に）」配列(でも単発でもOK）
		Public P_TB_UseHashiraNini As String

		'取り出し行数が２行以上のときに２行目以降を出力するかどうか
		Public P_CB_NiniSet_Jyoken As Boolean
		'取り出し行数が２行以上のときに２行目以降を出力するときの条件式
		Public P_TB_NiniSet_JyokenPage As String
		'気・後処理  行前後への追加文字列
		Public P_TB_AddBefore As String
		Public P_TB_AddAfter As String
		' 行間の柱間文字列
		Public P_TB_BetweenHashira As String
		' 表を使用する前気・後グスの前置き文字列
		Public P_TB_UseTable As String
	End Structure

	''' <summary>
	''' T_PARAData is a Structure, so assigning one variable to another copies every field, nested
	''' structures included. Editing the copy leaves the source unchanged. String fields start as
	''' Nothing and Boolean fields as False. Nothing here keeps the page radio flags to a single
	''' True value.
	''' </summary>
	Public Structure T_PARAData
		'前処理変換表
		Public HSR_BefTableValue As T_BefReplace
		' 両気後グス追加文字設定
		Public HSR_AddHashiraString As T_AddHashiraString

		'入力テキストファイル
		Public HSR_InFile As String
		'出力先テキストファイル
		Public HSR_OutFile As String

		'ページを削除か否か
		Public HSR_DelPage As Boolean
		' 出力対象 Radio-Button
		'全ページ
		Public HSR_AllPage As Boolean
		'奇数ページ
		Public HSR_OddPage As Boolean
		'偶数ページ
		Public HSR_EvenPage As Boolean
		'見開き単位
		Public HSR_MihirakiPage As Boolean
		'開始端からと終端より単位
		Public HSR_KaishiTanPage As Boolean
		'開始ページ数
		Public HSR_KaishiNombre As String


		' 気後グス等と両気後グスを同じにする
		Public HSR_KiGuSamePage As Boolean

		' 気
		Public HSR_KisuPara As T_KG_ParaName
		' グス
		Public HSR_GusuPara As T_KG_ParaName

		' 置き換え表を使う
		Public HSR_TableCheck As Boolean
		' 両気後グスを同じにする
		Public HSR_KiGuSameTable As Boolean
		' 柱内だけを変換
		Public HSR_KankyoTable_HashiraNomi As Boolean
		' 気後の範囲を柱後までとする
		Public HSR_KankyoTable_KisuPageSaki As Boolean

		' 環境変数変換表ファイル名
		Public HSR_AllTableName As String
	End Structure

	''変換表ファイルデータ格納用
	Public Structure T_TableList
		'変換前文字列
		Public BeforeString As String
		'変換後文字列
		Public AfterString As String
		'変換前文字列の文字数
		Public BeforeStrLength As Integer
	End Structure

	' stdフォーマットのPERL引数一時ファイルパス
	Public g_PerlPath As String      'Perlのフォルダ
	''' <summary>
	''' None of these temporary paths is initialised here, so each stays Nothing until it is
	''' assigned.
	''' </summary>
	Public g_LogFIle As String
	'一時Perl入力ファイルパス(StdIn)
	Public g_TempInFile As String
	'一時perl出力ファイルパス(StdIn)
	Public g_TempOutFile As String


	'一時利用 一時Perl入力ファイルパス(StdIn)
	Public g_TempTable As String
	Public g_TempTable_Kisu As String
	Public g_TempTable_Gusu As String

	'開くパネルのバージョン確認チェック
	Public g_Kankyo_OpenFileVerCheckView As Boolean
	'保存の場合のバージョン確認チェック
	Public g_Kankyo_SaveFileVerCheckView As Boolean
	Public g_ReturnVal As Integer = 0

	'//---------------------------------------------------------------
	'//	グローバル変数宣言
	'//---------------------------------------------------------------
	Public g_HashiraDataMain As T_PARAData         '独自構造体型変数      メイン変換用パラメータ
	''' <summary>
	''' Changes must be made on this field itself. Reading it into a local variable gives a separate
	''' copy, and edits to that copy never reach the global.
	''' </summary>
	Public g_HashiraDataBatch As T_PARAData        '独自構造体型変数      起動リストの初期値

End Module
