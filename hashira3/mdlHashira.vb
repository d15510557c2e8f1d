' Holds the program's shared settings: fixed marker strings, file extensions, temporary-file path
' fields, and the structures that make up one settings record. T_PARAData is the top record; it
' nests one T_BefReplace, one T_AddHashiraString and two T_KG_ParaName values, one for odd pages
' and one for even pages. Two module-level records hold the working settings and the batch
' defaults. The lists g_ParaFileList and g_UsedFileList are shared and start empty. The path
' fields start as Nothing, so they must be assigned before any code reads them.
Option Explicit On 


''' <summary>
''' Module members are shared, so each field here lasts for the whole run and can be read or changed
''' anywhere without qualification.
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
	''' <summary>
	''' This is the only Const here; every other value is a mutable Public field that other code can
	''' overwrite at run time.
	''' </summary>
	Public Const gc_Tab As String = vbTab '設定ファイルの項目区切り
	''' <summary>
	''' Declared as a variable rather than Const, so its value of 26 can be changed at run time.
	''' </summary>
	Public g_SetteiNoMax As Integer = 26

	''' <summary>
	''' The extension is stored without a leading dot, so code that builds a file name must add the
	''' dot.
	''' </summary>
	Public g_Extension As String = "hsr" '柱設定ファイルの拡張子
	Public g_BatTitle As String = "一括処理"          '処理タブの起動項目リスト
	''' <summary>
	''' Like g_Extension, this extension has no leading dot.
	''' </summary>
	Public g_BatExtension As String = "bat"         '一括処理グリッド上の拡張子（書く必要性？）
	''' <summary>
	''' This is only a folder name, not a full path.
	''' </summary>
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
	''' <summary>
	''' The start and end markers differ only by the slash before HSRAUTO, so "&lt;C HSRAUTO&gt;" is
	''' never a substring of "&lt;C /HSRAUTO&gt;" and a search for the start marker cannot match an
	''' end marker.
	''' </summary>
	Public g_DeleteCommandEnd As String = "<C /HSRAUTO>"

	'//---------------------------------------------------------------
	'//	構造体定義
	'//---------------------------------------------------------------
	'' 前処理変換表
	Public Structure T_BefReplace
		'前処理変換を行うかどうか
		Public P_CB_BeforeReplace As Boolean
		'削除文字列範囲を削除する
		Public P_CB_BefRepBetweenDelete As Boolean
		'置換対象文字列１の開始文字
		Public P_TB_BefRepStartChara1 As String
		'置換対象文字列１の終了文字
		Public P_TB_BefRepEndChara1 As String
		'置換対象文字列２の開始文字
		Public P_TB_BefRepStartChara2 As String
		'置換対象文字列２の終了文字
		Public P_TB_BefRepEndChara2 As String
		' 奇数・偶数ページとも同じ削除文字列範囲を使用する
		Public P_CB_BefRepSameKIGU As Boolean
		' 変換テーブルを使用する
		Public P_CB_BefRepUseTable As Boolean
		' 前処理変換表ファイル名
		Public P_TB_BefRepUseTableName As String
	End Structure
	''' <summary>
	''' Text to add back around inserted hashira strings, with separate start and end strings for
	''' odd and even pages; P_CB_AddHashiraSameKIGU marks whether one set serves both.
	''' </summary>
	Public Structure T_AddHashiraString
		' 挿入した柱文字列の前後に文字列を再付加する
		Public P_CB_AddHashiraString As Boolean
		' 入力ファイルの前処理の削除文字列範囲の文字を再付加する
		Public P_CB_AddHashiraBeforeSet As Boolean
		' 奇数ページの柱前置き文字列
		Public P_TB_K_AddHashiraStart As String
		' 奇数ページの柱後置き文字列
		Public P_TB_K_AddHashiraEnd As String
		' 偶数ページの柱前置き文字列
		Public P_TB_G_AddHashiraStart As String
		' 偶数ページの柱後置き文字列
		Public P_TB_G_AddHashiraEnd As String
		' 奇数・偶数ページとも同じ文字列を使用する（全ページ時）
		Public P_CB_AddHashiraSameKIGU As Boolean
	End Structure

	''' <summary>
	''' Extraction settings for one page parity; row count, item count and range are kept as
	''' Strings, so readers must parse them before using them as numbers.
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

		' 頁内で抽出した柱文字のみを使用する
		Public P_CB_UseHashira As Boolean
		' 頁内に抽出する柱文字がない場合の処理（RadioButton の選択肢）
		Public P_RBtn_UseHashira As Integer
		' その頁に柱文字として付加する固定文字列
		Public P_TB_UseHashiraNini As String

		'取り出し行数が２行以上のときに２行目以降を出力するかどうか
		Public P_CB_NiniSet_Jyoken As Boolean
		'取り出し行数が２行以上のときに２行目以降を出力するときの条件式
		Public P_TB_NiniSet_JyokenPage As String
		'柱文字の前後に入れる文字列
		Public P_TB_AddBefore As String
		''' <summary>
		''' Pairs with P_TB_AddBefore, one string on each side of the hashira text.
		''' </summary>
		Public P_TB_AddAfter As String
		' 柱文字と柱文字の間に入れる文字
		Public P_TB_BetweenHashira As String
		' 変換テーブルファイル名
		Public P_TB_UseTable As String
	End Structure

	''' <summary>
	''' Because this is a Structure, assigning one T_PARAData to another copies every field,
	''' including the nested odd and even settings.
	''' </summary>
	Public Structure T_PARAData
		'前処理変換表
		Public HSR_BefTableValue As T_BefReplace
		' 柱文字列の再付加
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
		'開始ページが単ページ
		Public HSR_KaishiTanPage As Boolean
		'開始ページ数
		Public HSR_KaishiNombre As String


		' 奇数・偶数ページとも同じ設定を使用
		Public HSR_KiGuSamePage As Boolean

		' 奇数頁設定
		Public HSR_KisuPara As T_KG_ParaName
		' 偶数頁設定
		Public HSR_GusuPara As T_KG_ParaName

		' 置き換え表を使う
		Public HSR_TableCheck As Boolean
		' 奇数・偶数ページとも同じテーブルを使用する
		Public HSR_KiGuSameTable As Boolean
		' 柱内だけを変換
		Public HSR_KankyoTable_HashiraNomi As Boolean
		' 奇数ページの場合は先に処理を行う
		Public HSR_KankyoTable_KisuPageSaki As Boolean

		' 変換テーブルファイル名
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
	''' Holds Nothing until some code assigns a path.
	''' </summary>
	Public g_LogFIle As String
	'一時Perl入力ファイルパス(StdIn)
	Public g_TempInFile As String
	'一時perl出力ファイルパス(StdIn)
	Public g_TempOutFile As String


	'一時利用 一時Perl入力ファイルパス(StdIn)
	Public g_TempTable As String
	''' <summary>
	''' Odd-page and even-page counterparts of g_TempTable, so each parity can use its own table.
	''' </summary>
	Public g_TempTable_Kisu As String
	Public g_TempTable_Gusu As String

	'開くパネルのバージョン確認チェック
	Public g_Kankyo_OpenFileVerCheckView As Boolean
	'保存の場合のバージョン確認チェック
	Public g_Kankyo_SaveFileVerCheckView As Boolean
	''' <summary>
	''' Starts at 0 and is shared, so any caller can overwrite it.
	''' </summary>
	Public g_ReturnVal As Integer = 0

	'//---------------------------------------------------------------
	'//	グローバル変数宣言
	'//---------------------------------------------------------------
	Public g_HashiraDataMain As T_PARAData         '独自構造体型変数      メイン変換用パラメータ
	''' <summary>
	''' Assigning g_HashiraDataMain to this field copies the value, so later edits to one record do
	''' not change the other.
	''' </summary>
	Public g_HashiraDataBatch As T_PARAData        '独自構造体型変数      起動リストの初期値

End Module
