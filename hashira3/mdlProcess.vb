' Shared routines that reset, snapshot, check and run a T_PARAData settings record, plus helpers
' for the parameter-file list, line-by-line file comparison and command-line start-up. A run goes
' from F_HashiraRun to F_CheckErrHashiraFile, which calls F_CheckErrTable and
' F_CheckErrBefReplace, and then to F_HashiraExe3. F_HashiraExe3 copies the input and tables into
' temporary files, optionally pre-processes them, writes a temporary parameter file and hands
' everything to F_Hashira3ExecutePerl2. In /AUTO start-up, F_ReadCommand loads settings into the
' global g_HashiraDataMain, and every error goes through F_ErrEnd, which logs and ends the process
' with exit code 1. State is shared through globals such as g_HashiraDataMain, g_ParaFileList,
' g_LogFIle, g_DefaultTempPath and g_ReturnVal, so F_MoveRow expects g_ParaFileList to stay
' index-aligned with the list box it is given.
Option Strict Off
Option Explicit On

Module mdlProcess
    '    Program Name :　柱抽出ユーティリティ
    '    File Name    :　mdlPorocess.bas
    '    Outline      :
    '
    '===============================================================================
    '    Histry       :　2009.10.  5  Ver.1.00　　(Version 2.2.1.1 )
    '===============================================================================

    Public Sub F_SetTitle(ByVal form As System.Windows.Forms.Form, ByVal title As String, ByVal Namae As String)
        Dim filename As String
        filename = F_GetFileName(Namae)
        ' Builds the caption as the title, a dash and the bracketed value that F_GetFileName
        ' returns for Namae; for example, title "Tool" and a name that yields "a.hsr" give "Tool -
        ' [a.hsr]".
        form.Text = title & " - [" & filename & "]"
    End Sub
    ''' <summary>
    ''' Joins every entry of g_ParaFileList in index order, with no separator, into one string, and
    ''' an empty list gives "". Because order counts, moving a row with F_MoveRow changes the result
    ''' even when the same files remain in the list.
    ''' </summary>
    Public Function F_compare2() As String
        Dim P_cnt As Integer
        Dim compare1 As String
        compare1 = ""
        For P_cnt = 0 To g_ParaFileList.Count - 1
            compare1 = compare1 & g_ParaFileList.Item(P_cnt)
        Next
        F_compare2 = compare1
    End Function


    ''' <summary>
    ''' Flattens the fields of g_HashiraDataMain into one string in a fixed order, so that two
    ''' results can be compared to see whether any setting differs. The string covers the odd-page
    ''' (Kisu) and even-page (Gusu) parameter sets, the table settings, the pre-process values and
    ''' the re-add values. Booleans and numbers are appended through implicit conversion to text, so
    ''' True adds "True". HSR_AllTableName is not part of the string, so a change to that field
    ''' alone leaves the result unchanged.
    ''' </summary>
    Public Function F_compare3() As String
        Dim compare3 As String
        compare3 = ""
        compare3 = compare3 & g_HashiraDataMain.HSR_InFile
        compare3 = compare3 & g_HashiraDataMain.HSR_OutFile
        compare3 = compare3 & g_HashiraDataMain.HSR_DelPage
        compare3 = compare3 & g_HashiraDataMain.HSR_AllPage
        compare3 = compare3 & g_HashiraDataMain.HSR_OddPage
        compare3 = compare3 & g_HashiraDataMain.HSR_EvenPage
        compare3 = compare3 & g_HashiraDataMain.HSR_MihirakiPage
        compare3 = compare3 & g_HashiraDataMain.HSR_KaishiTanPage
        compare3 = compare3 & g_HashiraDataMain.HSR_KaishiNombre
        compare3 = compare3 & g_HashiraDataMain.HSR_KiGuSamePage
        compare3 = compare3 & g_HashiraDataMain.HSR_KisuPara.P_Cmb_AbstRow
        compare3 = compare3 & g_HashiraDataMain.HSR_KisuPara.P_TB_Condition
        ' An empty Before value and the value "^" both add nothing, so switching between the two
        ' leaves the result the same; any other Before text is appended.
        If g_HashiraDataMain.HSR_KisuPara.P_TB_Before <> "" And g_HashiraDataMain.HSR_KisuPara.P_TB_Before <> "^" Then compare3 = compare3 & g_HashiraDataMain.HSR_KisuPara.P_TB_Before
        ' In the same way, an After value of "" or "$" adds nothing, and any other text is
        ' appended.
        If g_HashiraDataMain.HSR_KisuPara.P_TB_After <> "" And g_HashiraDataMain.HSR_KisuPara.P_TB_After <> "$" Then compare3 = compare3 & g_HashiraDataMain.HSR_KisuPara.P_TB_After
        compare3 = compare3 & g_HashiraDataMain.HSR_KisuPara.P_Cmb_Range
        compare3 = compare3 & g_HashiraDataMain.HSR_KisuPara.P_TB_Count
        compare3 = compare3 & g_HashiraDataMain.HSR_KisuPara.P_RBtn_AbstAll
        compare3 = compare3 & g_HashiraDataMain.HSR_KisuPara.P_CB_AbstAll
        compare3 = compare3 & g_HashiraDataMain.HSR_KisuPara.P_RBtn_AbstSE
        compare3 = compare3 & g_HashiraDataMain.HSR_KisuPara.P_CB_AbstSE
        compare3 = compare3 & g_HashiraDataMain.HSR_KisuPara.P_RBtn_AbstS
        compare3 = compare3 & g_HashiraDataMain.HSR_KisuPara.P_RBtn_AbstE
        compare3 = compare3 & g_HashiraDataMain.HSR_KisuPara.P_CB_UseHashira
        compare3 = compare3 & g_HashiraDataMain.HSR_KisuPara.P_RBtn_UseHashira
        compare3 = compare3 & g_HashiraDataMain.HSR_KisuPara.P_TB_UseHashiraNini
        compare3 = compare3 & g_HashiraDataMain.HSR_KisuPara.P_CB_NiniSet_Jyoken
        compare3 = compare3 & g_HashiraDataMain.HSR_KisuPara.P_TB_NiniSet_JyokenPage
        compare3 = compare3 & g_HashiraDataMain.HSR_KisuPara.P_TB_AddBefore
        compare3 = compare3 & g_HashiraDataMain.HSR_KisuPara.P_TB_AddAfter
        compare3 = compare3 & g_HashiraDataMain.HSR_KisuPara.P_TB_BetweenHashira
        compare3 = compare3 & g_HashiraDataMain.HSR_GusuPara.P_Cmb_AbstRow
        compare3 = compare3 & g_HashiraDataMain.HSR_GusuPara.P_TB_Condition
        ' The even-page set follows the same Before and After rule as the odd-page set above.
        If g_HashiraDataMain.HSR_GusuPara.P_TB_Before <> "" And g_HashiraDataMain.HSR_GusuPara.P_TB_Before <> "^" Then compare3 = compare3 & g_HashiraDataMain.HSR_GusuPara.P_TB_Before
        If g_HashiraDataMain.HSR_GusuPara.P_TB_After <> "" And g_HashiraDataMain.HSR_GusuPara.P_TB_After <> "$" Then compare3 = compare3 & g_HashiraDataMain.HSR_GusuPara.P_TB_After
        compare3 = compare3 & g_HashiraDataMain.HSR_GusuPara.P_Cmb_Range
        compare3 = compare3 & g_HashiraDataMain.HSR_GusuPara.P_TB_Count
        compare3 = compare3 & g_HashiraDataMain.HSR_GusuPara.P_RBtn_AbstAll
        compare3 = compare3 & g_HashiraDataMain.HSR_GusuPara.P_CB_AbstAll
        compare3 = compare3 & g_HashiraDataMain.HSR_GusuPara.P_RBtn_AbstSE
        compare3 = compare3 & g_HashiraDataMain.HSR_GusuPara.P_CB_AbstSE
        compare3 = compare3 & g_HashiraDataMain.HSR_GusuPara.P_RBtn_AbstS
        compare3 = compare3 & g_HashiraDataMain.HSR_GusuPara.P_RBtn_AbstE
        compare3 = compare3 & g_HashiraDataMain.HSR_GusuPara.P_CB_UseHashira
        compare3 = compare3 & g_HashiraDataMain.HSR_GusuPara.P_RBtn_UseHashira
        compare3 = compare3 & g_HashiraDataMain.HSR_GusuPara.P_TB_UseHashiraNini
        compare3 = compare3 & g_HashiraDataMain.HSR_GusuPara.P_CB_NiniSet_Jyoken
        compare3 = compare3 & g_HashiraDataMain.HSR_GusuPara.P_TB_NiniSet_JyokenPage
        compare3 = compare3 & g_HashiraDataMain.HSR_GusuPara.P_TB_AddBefore
        compare3 = compare3 & g_HashiraDataMain.HSR_GusuPara.P_TB_AddAfter
        compare3 = compare3 & g_HashiraDataMain.HSR_GusuPara.P_TB_BetweenHashira

        ' The table group comes after both page sets, so the per-page table names are appended
        ' here rather than with the rest of each page set.
        compare3 = compare3 & g_HashiraDataMain.HSR_TableCheck
        compare3 = compare3 & g_HashiraDataMain.HSR_KisuPara.P_TB_UseTable
        compare3 = compare3 & g_HashiraDataMain.HSR_GusuPara.P_TB_UseTable
        compare3 = compare3 & g_HashiraDataMain.HSR_KiGuSameTable
        compare3 = compare3 & g_HashiraDataMain.HSR_KankyoTable_HashiraNomi
        compare3 = compare3 & g_HashiraDataMain.HSR_KankyoTable_KisuPageSaki

        ' The pre-process group follows the table group, using the T_BefReplace fields in the
        ' order that F_ClearGlobalData sets them.
        compare3 = compare3 & g_HashiraDataMain.HSR_BefTableValue.P_CB_BeforeReplace
        compare3 = compare3 & g_HashiraDataMain.HSR_BefTableValue.P_CB_BefRepBetweenDelete
        compare3 = compare3 & g_HashiraDataMain.HSR_BefTableValue.P_TB_BefRepStartChara1
        compare3 = compare3 & g_HashiraDataMain.HSR_BefTableValue.P_TB_BefRepEndChara1
        compare3 = compare3 & g_HashiraDataMain.HSR_BefTableValue.P_TB_BefRepStartChara2
        compare3 = compare3 & g_HashiraDataMain.HSR_BefTableValue.P_TB_BefRepEndChara2
        compare3 = compare3 & g_HashiraDataMain.HSR_BefTableValue.P_CB_BefRepSameKIGU
        compare3 = compare3 & g_HashiraDataMain.HSR_BefTableValue.P_CB_BefRepUseTable
        compare3 = compare3 & g_HashiraDataMain.HSR_BefTableValue.P_TB_BefRepUseTableName

        ' The re-add group closes the string. A field added to T_PARAData shows up as a change
        ' only if it is also appended somewhere in this function.
        compare3 = compare3 & g_HashiraDataMain.HSR_AddHashiraString.P_CB_AddHashiraString
        compare3 = compare3 & g_HashiraDataMain.HSR_AddHashiraString.P_CB_AddHashiraBeforeSet
        compare3 = compare3 & g_HashiraDataMain.HSR_AddHashiraString.P_TB_K_AddHashiraStart
        compare3 = compare3 & g_HashiraDataMain.HSR_AddHashiraString.P_TB_K_AddHashiraEnd
        compare3 = compare3 & g_HashiraDataMain.HSR_AddHashiraString.P_TB_G_AddHashiraStart
        compare3 = compare3 & g_HashiraDataMain.HSR_AddHashiraString.P_TB_G_AddHashiraEnd
        compare3 = compare3 & g_HashiraDataMain.HSR_AddHashiraString.P_CB_AddHashiraSameKIGU

        F_compare3 = compare3
    End Function

    ''' <summary>
    ''' Moves the entry at Oldrow to Newrow in both the list box and g_ParaFileList, shifting the
    ''' entries in between by one place, so the two lists stay index-aligned. Both indexes must be
    ''' valid for list.Items and g_ParaFileList, and the two must hold the same number of entries.
    ''' Equal indexes return at once with nothing changed.
    ''' </summary>
    Public Sub F_MoveRow(ByRef list As System.Windows.Forms.ListBox, ByVal Oldrow As Integer, ByVal Newrow As Integer)
        Dim i As Integer
        Dim tempParaList As String
        Dim tempParaListFolder As String

        If Oldrow = Newrow Then Exit Sub
        ' The moving entry is saved from both lists before the shift overwrites its slot.
        tempParaList = list.Items(Oldrow)
        tempParaListFolder = g_ParaFileList.Item(Oldrow)
        ' Moving up example: with A,B,C,D, Oldrow 3 and Newrow 1, slots 3 and then 2 each copy the
        ' value above them (giving A,B,B,C), and then slot 1 receives D, giving A,D,B,C.
        If Oldrow > Newrow Then
            For i = Oldrow To Newrow + 1 Step -1
                If i < 0 Then
                    list.Items(i) = list.Items(0)
                    g_ParaFileList(i) = g_ParaFileList(0)
                End If
                list.Items(i) = list.Items(i - 1)
                g_ParaFileList(i) = g_ParaFileList(i - 1)
            Next i
        Else
            ' Moving down example: with A,B,C,D, Oldrow 0 and Newrow 2, slots 0 and then 1 each
            ' copy the value below them (giving B,C,C,D), and then slot 2 receives A, giving
            ' B,C,A,D.
            For i = Oldrow To Newrow - 1
                If i > list.Items.Count - 1 Then
                    list.Items(i) = list.Items(list.Items.Count - 1)
                    g_ParaFileList(i) = g_ParaFileList(list.Items.Count - 1)
                End If
                list.Items(i) = list.Items(i + 1)
                g_ParaFileList(i) = g_ParaFileList(i + 1)
            Next i
        End If
        ' The saved entry fills the target slot last, after every shifted copy is in place;
        ' writing it earlier would be overwritten by the shift.
        list.Items(Newrow) = tempParaList
        g_ParaFileList(Newrow) = tempParaListFolder
    End Sub
    '================================================================================================
    '   機能      :複備データの2つファイルを行ごとに比較して文字列の完全一致を確認する関数
    '   返り値    :True:完全一致、False:不一致あり
    '   機能説明  :
    '   備考      :
    '================================================================================================
    Public Function F_CompFile(ByVal file1 As String, ByVal file2 As String, ByRef kekka As String) As Boolean   '2009.06.11
        ' Converts both files into temporary copies with F_CodeConvert mode 2, reads each copy
        ' into a list with F_OpenReadFile, and writes a report through F_WriteFile to the file
        ' named by kekka. False is returned only when a conversion or a read fails. Otherwise the
        ' result is True whether or not any lines differ, so differences are reported only in the
        ' report file.
        Dim TempFile1 As String
        Dim TempFile2 As String
        Dim ConvErrMessage As String
        Dim List1 As ArrayList
        Dim List2 As ArrayList
        Dim max As Integer
        Dim P_cnt As Integer
        Dim kosuu As Integer

        TempFile1 = ""
        TempFile2 = ""
        ConvErrMessage = ""
        List1 = New ArrayList
        List2 = New ArrayList
        max = 0
        P_cnt = 0
        kosuu = 0
        Call F_GetTempFile(g_DefaultTempPath & "TempComp1.txt", TempFile1)
        Call F_GetTempFile(g_DefaultTempPath & "TempComp2.txt", TempFile2)

        ' ConvErrMessage receives any message from F_CodeConvert, but the message is not passed
        ' back to the caller.
        If F_CodeConvert(file1, TempFile1, 2, True, ConvErrMessage) = False Then Return False
        If F_CodeConvert(file2, TempFile2, 2, True, ConvErrMessage) = False Then Return False
        If F_OpenReadFile(TempFile1, List1) = False Then Return False
        If F_OpenReadFile(TempFile2, List2) = False Then Return False
        ' The temporary copies are deleted once both files are held in the lists, because the
        ' comparison below works only on the lists.
        Call F_DeleteFile(TempFile1, True)
        Call F_DeleteFile(TempFile2, True)

        ' The shorter list is padded with empty strings to the length of the longer one, so every
        ' index exists in both. For example, 3 lines against 5 adds two "" entries to List1 and
        ' sets max to 5. As a result, trailing empty lines in the longer file compare equal to the
        ' padding. When the counts are equal, this branch runs with kensu 0 and only sets max.
        If List1.Count >= List2.Count Then
            max = List1.Count
            Dim kensu As Integer
            Dim t_cnt As Integer
            kensu = List1.Count - List2.Count
            For t_cnt = 0 To kensu - 1
                List2.Add("")
            Next t_cnt

        ElseIf List1.Count < List2.Count Then
            max = List2.Count
            Dim kensu As Integer
            Dim t_cnt As Integer
            kensu = List2.Count - List1.Count
            For t_cnt = 0 To kensu - 1
                List1.Add("")
            Next t_cnt

        End If
        ' The header names both files, with 【1】 and 【2】 used as the labels in every difference
        ' line below.
        Call F_WriteFile(kekka, "以下のファイルの比較結果")
        Call F_WriteFile(kekka, "【1】" & file1)
        Call F_WriteFile(kekka, "【2】" & file2)
        Call F_WriteFile(kekka, "-----------------------------------------------------------")
        ' Each index whose lines differ is written with its 1-based line number and the line from
        ' each file, and is counted in kosuu; identical lines produce no output.
        For P_cnt = 0 To max - 1
            If List1(P_cnt) <> List2(P_cnt) Then
                Call F_WriteFile(kekka, "")
                Call F_WriteFile(kekka, "【1】" & P_cnt + 1 & "行：" & List1(P_cnt))
                Call F_WriteFile(kekka, "【2】" & P_cnt + 1 & "行：" & List2(P_cnt))
                kosuu = kosuu + 1
            End If
        Next
        ' The closing line depends only on kosuu. Zero differences gives the all-same message, and
        ' this includes two empty files, where max is 0. Otherwise the closing line says that
        ' everything else matches.
        If kosuu = 0 Then
            Call F_WriteFile(kekka, "")
            Call F_WriteFile(kekka, "すべて同じ値です。")
        Else
            Call F_WriteFile(kekka, "")
            Call F_WriteFile(kekka, "上記以外は同じ値です。")
        End If

        Return True
    End Function
    '================================================================================================
    '   機能      :テキストファイルをArrayListに格納する関数
    '   返り値    :True:読み込み成功、False:読み込み失敗
    '   機能説明  :
    '   備考      :
    '================================================================================================
    Public Function F_OpenReadFile(ByVal filename As String, ByRef arraylist As ArrayList) As Boolean   '2009.06.11
        ' Appends each line of the file to the list the caller passes in, decoding with
        ' Encoding.Default, the platform's default encoding. The list is not cleared first, so the
        ' lines follow any entries it already holds. Any exception, such as a missing file,
        ' returns False, and any lines read before the failure stay in the list.
        Dim tmp As String
        Try
            With New System.IO.StreamReader(filename, System.Text.Encoding.Default)
                tmp = .ReadLine()
                ' ReadLine returns Nothing only at the end of the file, so empty lines are kept as
                ' "" entries and line numbers stay aligned with the file.
                While Not (tmp Is Nothing)
                    arraylist.Add(tmp)
                    tmp = .ReadLine()
                End While
                .Close()
            End With
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function
    '================================================================================================
    '   機能      :デートレコードの初期化を行う関数
    '   返り値    :
    '   機能説明  :
    '   備考      :
    '================================================================================================
    Public Sub F_ClearGlobalData(ByRef HashiraData As T_PARAData)

        ' Sets every field of the record passed in to the defaults the utility starts from. The
        ' start and end characters for the delete ranges and the re-add ranges are copied from
        ' g_DeleteCommandStart and g_DeleteCommandEnd, so those globals must already hold their
        ' values when this runs.
        HashiraData.HSR_InFile = ""                 '入力ファイル名
        HashiraData.HSR_OutFile = ""                '出力ファイル名
        HashiraData.HSR_DelPage = True             'この頁を削除する
        HashiraData.HSR_AllPage = True              'すべての頁
        HashiraData.HSR_OddPage = False             '奇数頁のみ
        HashiraData.HSR_EvenPage = False           '偶数頁のみ
        HashiraData.HSR_MihirakiPage = True        '見開きページ単位
        HashiraData.HSR_KaishiTanPage = True        '開始ページが単ページ
        ' The start value is stored as the text "-1", not as a number.
        HashiraData.HSR_KaishiNombre = "-1"              '開始ノンブル
        HashiraData.HSR_KiGuSamePage = False        '奇数・偶数ページとも同じ設定を使用
        ' A new value resets every field of the parameter record to its default.
        HashiraData.HSR_KisuPara = New T_KG_ParaName    '奇数頁設定パラメータクラス
        ' P_Cmb_AbstRow and P_Cmb_Range hold combo-box text. F_CheckErrHashiraFile treats exactly
        ' these default strings as the cases that need no condition or count, so changing the text
        ' here also changes which settings pass that check.
        HashiraData.HSR_KisuPara.P_Cmb_AbstRow = "全ての行の"           '奇数頁　一致する行
        HashiraData.HSR_KisuPara.P_TB_Condition = ""                    '奇数頁　条件
        HashiraData.HSR_KisuPara.P_TB_Before = ""                       '奇数頁　前
        HashiraData.HSR_KisuPara.P_TB_After = ""                        '奇数頁　後
        HashiraData.HSR_KisuPara.P_Cmb_Range = "全ての"                 '奇数頁　位置[0:先頭,1:末尾]
        HashiraData.HSR_KisuPara.P_TB_Count = ""                        '奇数頁　文字数[半角]
        HashiraData.HSR_KisuPara.P_RBtn_AbstAll = True                  '奇数頁　抽出するすべての文字にチェック
        HashiraData.HSR_KisuPara.P_CB_AbstAll = False                   '奇数頁　条件に合う行,"前","後","文字数"を無視してすべて抽出
        HashiraData.HSR_KisuPara.P_RBtn_AbstSE = False                  '奇数頁　先頭と末尾をセット抽出
        HashiraData.HSR_KisuPara.P_CB_AbstSE = False                    '奇数頁　条件に合う行,"前","後","文字数"を無視して先頭と末尾をセット抽出
        HashiraData.HSR_KisuPara.P_RBtn_AbstS = False                   '奇数頁　先頭のみ抽出
        HashiraData.HSR_KisuPara.P_RBtn_AbstE = False                   '奇数頁　末尾のみ抽出
        HashiraData.HSR_KisuPara.P_CB_UseHashira = False                '奇数頁　抽出した柱文字がない場合に固定文字列を使用
        ' P_RBtn_UseHashira is a number. F_CheckErrHashiraFile checks the fixed string and the
        ' page count only when it is 2, so the default of 0 skips those checks.
        HashiraData.HSR_KisuPara.P_RBtn_UseHashira = 0                  '奇数頁　頁内の先頭行又は先頭一頁を使用
        HashiraData.HSR_KisuPara.P_TB_UseHashiraNini = "<dm>"           '奇数頁　使用する固定文字列
        HashiraData.HSR_KisuPara.P_CB_NiniSet_Jyoken = False            '奇数頁　指定ページ数まで使用する
        HashiraData.HSR_KisuPara.P_TB_NiniSet_JyokenPage = ""           '奇数頁　指定ページ数
        HashiraData.HSR_KisuPara.P_TB_AddBefore = ""                    '奇数頁　柱文字の前に付加する文字列
        HashiraData.HSR_KisuPara.P_TB_AddAfter = ""                     '奇数頁　柱文字の後に付加する文字列
        HashiraData.HSR_KisuPara.P_TB_BetweenHashira = ""               '奇数頁　柱文字の間に入れる文字列
        ' The even-page set gets its own new instance with the same defaults, so later edits to
        ' one page set do not show in the other.
        HashiraData.HSR_GusuPara = New T_KG_ParaName    '偶数頁設定パラメータクラス
        HashiraData.HSR_GusuPara.P_Cmb_AbstRow = "全ての行の"           '偶数頁　一致する行
        HashiraData.HSR_GusuPara.P_TB_Condition = ""                    '偶数頁　条件
        HashiraData.HSR_GusuPara.P_TB_Before = ""                       '偶数頁　前
        HashiraData.HSR_GusuPara.P_TB_After = ""                        '偶数頁　後
        HashiraData.HSR_GusuPara.P_Cmb_Range = "全ての"                 '偶数頁　位置[0:先頭,1:末尾]
        HashiraData.HSR_GusuPara.P_TB_Count = ""                        '偶数頁　文字数[半角]
        HashiraData.HSR_GusuPara.P_RBtn_AbstAll = True                  '偶数頁　抽出するすべての文字にチェック
        HashiraData.HSR_GusuPara.P_CB_AbstAll = False                   '偶数頁　条件に合う行,"前","後","文字数"を無視してすべて抽出
        HashiraData.HSR_GusuPara.P_RBtn_AbstSE = False                  '偶数頁　先頭と末尾をセット抽出
        HashiraData.HSR_GusuPara.P_CB_AbstSE = False                    '偶数頁　条件に合う行,"前","後","文字数"を無視して先頭と末尾をセット抽出
        HashiraData.HSR_GusuPara.P_RBtn_AbstS = False                   '偶数頁　先頭のみ抽出
        HashiraData.HSR_GusuPara.P_RBtn_AbstE = False                   '偶数頁　末尾のみ抽出
        HashiraData.HSR_GusuPara.P_CB_UseHashira = False                '偶数頁　抽出した柱文字がない場合に固定文字列を使用
        HashiraData.HSR_GusuPara.P_RBtn_UseHashira = 0                  '偶数頁　頁内の先頭行又は先頭一頁を使用
        HashiraData.HSR_GusuPara.P_TB_UseHashiraNini = "<dm>"           '偶数頁　使用する固定文字列
        HashiraData.HSR_GusuPara.P_CB_NiniSet_Jyoken = False            '偶数頁　指定ページ数まで使用する
        HashiraData.HSR_GusuPara.P_TB_NiniSet_JyokenPage = ""           '偶数頁　指定ページ数
        HashiraData.HSR_GusuPara.P_TB_AddBefore = ""                    '偶数頁　柱文字の前に付加する文字列
        HashiraData.HSR_GusuPara.P_TB_AddAfter = ""                     '偶数頁　柱文字の後に付加する文字列
        HashiraData.HSR_GusuPara.P_TB_BetweenHashira = ""               '偶数頁　柱文字の間に入れる文字列

        HashiraData.HSR_TableCheck = False                              '変換テーブル使用有り
        ' These table names are stored inside the page sets created above, so they must be
        ' assigned after both New assignments, which would otherwise replace them.
        HashiraData.HSR_KisuPara.P_TB_UseTable = ""                     '奇数変換テーブル
        HashiraData.HSR_GusuPara.P_TB_UseTable = ""                     '偶数変換テーブル
        ' HSR_AllTableName is reset here but is not included in the string that F_compare3 builds.
        HashiraData.HSR_AllTableName = ""                               '変換テーブル
        HashiraData.HSR_KiGuSameTable = False                           '奇数・偶数ページとも同じテーブルを使用している
        '2010.04.28                                        'v.1.06以降
        HashiraData.HSR_KankyoTable_HashiraNomi = True      'テーブルは柱内のみに適用する
        HashiraData.HSR_KankyoTable_KisuPageSaki = True     '奇数ページの場合は先に処理を行う
        '2010.04.28
        HashiraData.HSR_BefTableValue = New T_BefReplace    '前処理する項目
        HashiraData.HSR_BefTableValue.P_CB_BeforeReplace = False                            '前処理を行う
        HashiraData.HSR_BefTableValue.P_CB_BefRepBetweenDelete = True                       '削除文字列範囲を削除
        ' Both delete ranges, like the re-add ranges below, start from the same global start and
        ' end characters.
        HashiraData.HSR_BefTableValue.P_TB_BefRepStartChara1 = g_DeleteCommandStart         '削除文字列範囲の先頭文字１
        HashiraData.HSR_BefTableValue.P_TB_BefRepEndChara1 = g_DeleteCommandEnd             '削除文字列範囲の末尾文字１
        HashiraData.HSR_BefTableValue.P_TB_BefRepStartChara2 = g_DeleteCommandStart         '削除文字列範囲の先頭文字２
        HashiraData.HSR_BefTableValue.P_TB_BefRepEndChara2 = g_DeleteCommandEnd             '削除文字列範囲の末尾文字２
        HashiraData.HSR_BefTableValue.P_CB_BefRepSameKIGU = True                            '奇数・偶数の削除文字列範囲の文字で一致する部分文字列を削除
        HashiraData.HSR_BefTableValue.P_CB_BefRepUseTable = False                           '文字置換ルール指定テーブルを使用する
        HashiraData.HSR_BefTableValue.P_TB_BefRepUseTableName = ""                          '文字置換ルール指定テーブル名
        '2010.06.01
        HashiraData.HSR_AddHashiraString = New T_AddHashiraString                           '柱文字列再付加
        HashiraData.HSR_AddHashiraString.P_CB_AddHashiraString = False                      '柱文字列を再付加する
        HashiraData.HSR_AddHashiraString.P_CB_AddHashiraBeforeSet = True                    '再付加する文字列で範囲指定がある場合はテーブル出力開始／終了文字で指定されている場合に対象文字列範囲内で一致した場合はその範囲内も出力する
        HashiraData.HSR_AddHashiraString.P_TB_K_AddHashiraStart = g_DeleteCommandStart      '再付加する奇数の文字列範囲の先頭文字
        HashiraData.HSR_AddHashiraString.P_TB_K_AddHashiraEnd = g_DeleteCommandEnd          '再付加する奇数の文字列範囲の末尾文字
        HashiraData.HSR_AddHashiraString.P_TB_G_AddHashiraStart = g_DeleteCommandStart      '再付加する偶数の文字列範囲の先頭文字
        HashiraData.HSR_AddHashiraString.P_TB_G_AddHashiraEnd = g_DeleteCommandEnd          '再付加する偶数の文字列範囲の末尾文字
        HashiraData.HSR_AddHashiraString.P_CB_AddHashiraSameKIGU = True                     '　奇数・偶数の文字列範囲範囲の文字で再付加する
    End Sub
    '***********************************************************************************************************************
    '* サブ　　名：F_ReadCommand
    '* 機能　　　：コマンドラインから実行のコマンドと対象ファイル名の取得するファンクション
    '* テーブル　：
    '* 返り値　　：True：コマンドの読み込み、OK
    '*　　　　　　False：コマンドラインから実行されていない。
    '* 備考　　　：呼出先　　　：F_HsrLoadPara3
    '*　　　　　　　　　　　　：F_ErrEnd
    '*　　　　　　呼び出し元　：起動処理
    '***********************************************************************************************************************
    Public Function F_ReadCommand(ByRef TempLogFile As String, ByRef AutoFlg As Short) As Boolean

        ' Reads the command line. It returns False only when there are no arguments. Otherwise it
        ' returns True, even when the first argument is not /AUTO, and in that case nothing is
        ' changed. With /AUTO it sets AutoFlg to 1, loads the .hsr file named by the second
        ' argument into g_HashiraDataMain, and applies up to three options that override the input
        ' file, the output file and the log path. Every error path ends in F_ErrEnd, which ends
        ' the process, so reaching the return means all the arguments given were accepted.
        Dim StrCmdLine As String
        Dim ErrMessage As String

        If My.Application.CommandLineArgs.Count = 0 Then Return False

        ' Only the first five characters are compared, and case is ignored, so both "/auto" and
        ' "/AUTOX" turn on automatic mode.
        If UCase(Microsoft.VisualBasic.Left(My.Application.CommandLineArgs.Item(0), 5)) = "/AUTO" Then
            AutoFlg = 1
            '処理ログに書き込む
            Call F_WriteFile(TempLogFile, Today & " " & TimeOfDay)
            Select Case My.Application.CommandLineArgs.Count()
                Case Is >= 1
                    Select Case My.Application.CommandLineArgs.Count()
                        ' With /AUTO alone and no second argument, this branch is skipped, no
                        ' parameter file is loaded, and the function still returns True.
                        Case Is >= 2
                            'パラメータファイルの読み込み
                            If F_ExistFile(My.Application.CommandLineArgs.Item(1), True) Then
                                If LCase(F_GetFileExtension(My.Application.CommandLineArgs.Item(1), True)) = ".hsr" Then
                                    If Not F_HsrLoadPara3(My.Application.CommandLineArgs.Item(1), g_HashiraDataMain) Then
                                        ErrMessage = "▲エラー" & vbTab & "柱抽出ユーティリティの設定ファイルが読込めませんでした。"
                                        Call F_ErrEnd(ErrMessage, TempLogFile, g_LogFIle)
                                    End If
                                Else
                                    ErrMessage = "▲エラー" & vbTab & "指定されているファイルが柱抽出ユーティリティのパラメータファイルではありません。"
                                    Call F_ErrEnd(ErrMessage, TempLogFile, g_LogFIle)
                                End If
                            Else
                                ErrMessage = "▲エラー" & vbTab & "指定されているパラメータファイルが存在しません。"
                                Call F_ErrEnd(ErrMessage, TempLogFile, g_LogFIle)
                            End If

                            'コマンドライン引数が指定されているかチェック
                            Select Case My.Application.CommandLineArgs.Count
                                ' Options after the parameter file must come in the order /I:,
                                ' /O:, /L:, and each one is optional. For example, "/AUTO a.hsr
                                ' /I:in.txt /L:run.log" sets the input file and the log path,
                                ' while "/AUTO a.hsr /L:run.log /O:out.txt" is rejected.
                                Case Is >= 3
                                    Select Case UCase(Microsoft.VisualBasic.Left(My.Application.CommandLineArgs.Item(2), 3))
                                        Case "/I:"
                                            ' Mid from position 4 drops the three-character
                                            ' prefix, so "/I:in.txt" stores "in.txt". The prefix
                                            ' test ignores case, but the stored value keeps its
                                            ' case.
                                            g_HashiraDataMain.HSR_InFile = Mid(My.Application.CommandLineArgs.Item(2), 4)
                                        Case "/O:"
                                            g_HashiraDataMain.HSR_OutFile = Mid(My.Application.CommandLineArgs.Item(2), 4)
                                        Case "/L:"
                                            ' Setting g_LogFIle here changes where later F_ErrEnd
                                            ' calls copy the log; errors raised before this point
                                            ' use its earlier value.
                                            g_LogFIle = Mid(My.Application.CommandLineArgs.Item(2), 4)

                                        Case Else
                                            ErrMessage = "▲エラー" & vbTab & "指定されている引数の書式が正しくありません。"
                                            Call F_ErrEnd(ErrMessage, TempLogFile, g_LogFIle)
                                    End Select
                                    Select Case My.Application.CommandLineArgs.Count
                                        Case Is >= 4
                                            ' The fourth argument is checked against the third.
                                            ' After /I: it may be /O: or /L:, after /O: only /L:
                                            ' may follow, and after /L: no further option is
                                            ' allowed.
                                            Select Case UCase(Microsoft.VisualBasic.Left(My.Application.CommandLineArgs.Item(2), 3))
                                                Case "/I:"      '入力ファイル名指定
                                                    Select Case UCase(Microsoft.VisualBasic.Left(My.Application.CommandLineArgs.Item(3), 3))
                                                        Case "/O:"
                                                            g_HashiraDataMain.HSR_OutFile = Mid(My.Application.CommandLineArgs.Item(3), 4)
                                                        Case "/L:"
                                                            g_LogFIle = Mid(My.Application.CommandLineArgs.Item(3), 4)
                                                        Case Else
                                                            ErrMessage = "▲エラー" & vbTab & "指定されている引数の書式が正しくありません。"
                                                            Call F_ErrEnd(ErrMessage, TempLogFile, g_LogFIle)
                                                    End Select

                                                Case "/O:"      '何もなし
                                                    Select Case UCase(Microsoft.VisualBasic.Left(My.Application.CommandLineArgs.Item(3), 3))
                                                        Case "/L:"
                                                            g_LogFIle = Mid(My.Application.CommandLineArgs.Item(3), 4)
                                                        Case Else
                                                            ErrMessage = "▲エラー" & vbTab & "指定されている引数の書式が正しくありません。"
                                                            Call F_ErrEnd(ErrMessage, TempLogFile, g_LogFIle)
                                                    End Select
                                                Case "/L:"
                                                    ErrMessage = "▲エラー" & vbTab & "指定されている引数の書式が正しくありません。"
                                                    Call F_ErrEnd(ErrMessage, TempLogFile, g_LogFIle)
                                            End Select

                                            Select Case My.Application.CommandLineArgs.Count
                                                Case Is >= 5
                                                    ' A fifth argument is allowed only as /L: with /O:
                                                    ' in fourth place, so the full five-argument form is
                                                    ' /AUTO, the parameter file, /I:, /O:, /L:.
                                                    Select Case UCase(Microsoft.VisualBasic.Left(My.Application.CommandLineArgs.Item(3), 3))
                                                        Case "/O:"
                                                            Select Case UCase(Microsoft.VisualBasic.Left(My.Application.CommandLineArgs.Item(4), 3))
                                                                Case "/L:"
                                                                    g_LogFIle = Mid(My.Application.CommandLineArgs.Item(4), 4)
                                                                Case Else
                                                                    ErrMessage = "▲エラー" & vbTab & "指定されている引数の書式が正しくありません。"
                                                                    Call F_ErrEnd(ErrMessage, TempLogFile, g_LogFIle)
                                                            End Select
                                                        Case Else
                                                            ErrMessage = "▲エラー" & vbTab & "指定されている引数の書式が正しくありません。"
                                                            Call F_ErrEnd(ErrMessage, TempLogFile, g_LogFIle)
                                                    End Select
                                            End Select
                                            Select Case My.Application.CommandLineArgs.Count
                                                ' Six or more arguments are always an error, even
                                                ' when the first five were valid.
                                                Case Is >= 6
                                                    ErrMessage = "▲エラー" & vbTab & "指定されている引数の数が正しくありません。"
                                                    Call F_ErrEnd(ErrMessage, TempLogFile, g_LogFIle)
                                            End Select
                                    End Select
                                Case Else
                            End Select
                        Case Else
                    End Select
                Case Else
                    ErrMessage = "▲エラー" & vbTab & "指定されている引数の書式が正しくありません。"
                    Call F_ErrEnd(ErrMessage, TempLogFile, g_LogFIle)
            End Select
        End If

        ' Reached only when no F_ErrEnd call ran, because Environment.Exit in F_ErrEnd does not
        ' return.
        Return True
    End Function

    '***********************************************************************************************************************
    '* サブ　　名：F_ErrEnd
    '* 機能　　　：エラー処理をしてアプリケーションを終了する
    '*　　　　　　エラーメッセージを処理ログファイルと処理ログ（起動フォルダ）に書き込む。
    '*　　　　　　処理ログ（起動フォルダ）を出力先フォルダにコピーする。
    '*　　　　　　エラーでアプリケーションを終了する。
    '* テーブル　：
    '* 返り値　　：なし
    '* 備考　　　：呼出先　　：F_WriteFile
    '*　　　　　　　　　　　：F_CopyLog
    '*　　　　　　呼び出し元　：F_ReadCommand
    '*　　　　　　　　　　　　：各処理でエラーが発生した時
    '***********************************************************************************************************************
    Public Sub F_ErrEnd(ByVal ErrMessage As String, ByVal TempLog As String, ByVal LogFile As String)
        ' Appends the message and then a timestamp to the temporary log, and copies the log to
        ' LogFile when a log path is set. It then ends the process with exit code 1, taken from
        ' g_ReturnVal. Callers must treat the call as final, because no statement after it runs.
        Call F_WriteFile(TempLog, ErrMessage)
        Call F_WriteFile(TempLog, Today & " " & TimeOfDay)

        '処理ログの出力
        If LogFile <> "" Then
            Call F_CopyLog(TempLog, LogFile)
        End If

        g_ReturnVal = 1
        Environment.Exit(g_ReturnVal)
    End Sub
    '***********************************************************************************************************************
    '* サブ　　名：F_CopyLog
    '* 機能　　　：処理ログデータを出力先に複写する
    '*　　　　　
    '* テーブル　：
    '* 返り値　　：なし
    '* 備考　　　：呼出先　　：F_ExistFile
    '*　　　　　　　　　　　：F_MakeFile
    '*　　　　　　　　　　　：F_CopyFile
    '*　　　　　　呼び出し元　：F_ErrEnd
    '*　　　　　　　　　　　　：正常終了時
    '***********************************************************************************************************************
    Public Sub F_CopyLog(ByVal templog As String, ByVal LogFile As String)

        '処理ログの出力
        '出力先に既存の処理ログが存在するか確認
        If F_ExistFile(LogFile, True) = False Then
            '　存在しない場合、処理ログファイル作成
            Call F_MakeFile(LogFile)
        End If
        '処理ログを出力先に複写する。
        Call F_CopyFile(templog, LogFile, True)

    End Sub

    '***********************************************************************************************************************
    '* サブ　　名：F_HashiraExe3
    '* 機能　　　：コマンドライン指定のパラメータファイルを使用してPerlでの実行を行うサブ
    '*　　　　　　変換テーブルファイル名、偶数頁用変換テープルファイル名が指定されている場合はPerlの処理で
    '*　　　　　　該当部分にファイル名を挿入して実行する。
    '*　　　　　　処理終了後は入力ファイルのエンコードに合わせて出力する
    '* テーブル　：
    '* 返り値　　：True:成功、False:失敗
    '* 備考　　　：呼出先　　：F_GetTempFile
    '*　　　　　　　　　　　：F_ChangeExtension
    '*　　　　　　　　　　　：F_CodeConvert
    '*　　　　　　　　　　　：F_Hashira3ExecutePerl2
    '*　　　　　　　　　　　：F_DeleteFile
    '*　　　　　　呼び出し元　：起動処理
    '***********************************************************************************************************************
    Public Function F_HashiraExe3(ByVal KisuTableFileName As String, _
                                  ByVal GusuTableFileName As String, _
                                  ByVal HashiraData As T_PARAData) As Boolean
        ' Runs one extraction. The input and any table files are copied into temporary files with
        ' F_CodeConvert mode 2, and an optional pre-process step and an MCS save step run on the
        ' copy. The settings are then written to a temporary .hsr file, F_Hashira3ExecutePerl2
        ' produces the temporary output, and the result is written to HSR_OutFile in the input's
        ' encoding. A failing step returns False, and any exception is caught and also returns
        ' False.
        Dim TempInFile As String
        Dim TempOutFile As String
        Dim TempPara As String
        Dim TempKisuTableFile As String
        Dim TempGusuTableFile As String
        Dim ConvErrMessage As String
        Dim ErrMessage As String

        TempInFile = ""
        TempOutFile = ""
        TempPara = ""
        TempKisuTableFile = ""
        TempGusuTableFile = ""
        ConvErrMessage = ""
        ErrMessage = ""

        Try
            Call F_GetTempFile(g_DefaultTempPath & "TempInFile.txt", TempInFile)
            Call F_GetTempFile(g_DefaultTempPath & "TempOutFile.txt", TempOutFile)
            ' The temporary input takes the input file's extension. If F_ChangeExtension fails, a
            ' fresh .txt temporary name is requested instead, and the output name follows the same
            ' rule.
            If F_ChangeExtension(TempInFile, F_GetFileExtension(HashiraData.HSR_InFile, False), TempInFile) = False Then
                Call F_GetTempFile(g_DefaultTempPath & "TempInFile.txt", TempInFile)
            End If
            If F_ChangeExtension(TempOutFile, F_GetFileExtension(HashiraData.HSR_OutFile, False), TempOutFile) = False Then
                Call F_GetTempFile(g_DefaultTempPath & "TempOutFile.txt", TempOutFile)
            End If

            Call F_GetTempFile(g_DefaultTempPath & "Temphr3.hsr", TempPara)

            Call F_GetTempFile(g_DefaultTempPath & "TempKisuTableFile.txt", TempKisuTableFile)
            Call F_GetTempFile(g_DefaultTempPath & "TempGusuTableFile.txt", TempGusuTableFile)

            'テーブルファイル
            If KisuTableFileName <> "" And F_ExistFile(KisuTableFileName, True) Then
                If F_CodeConvert(KisuTableFileName, TempKisuTableFile, 2, True, ConvErrMessage) = False Then Return False
            Else
                TempKisuTableFile = ""
            End If

            If GusuTableFileName <> "" And F_ExistFile(GusuTableFileName, True) Then
                If F_CodeConvert(GusuTableFileName, TempGusuTableFile, 2, True, ConvErrMessage) = False Then Return False
            Else
                TempGusuTableFile = ""
            End If

            '入力テキストファイルを一時ファイルにコピー＋コードをUTF-8へ変換
            If F_CodeConvert(HashiraData.HSR_InFile, TempInFile, 2, True, ConvErrMessage) = False Then Return False

            ' HozonList holds what F_KakoBeforeText saves from the input until F_KakoAfterText
            ' uses it on the output after Perl runs, so it must survive across both calls.
            Dim HozonList As New List(Of T_TableList)

            '2020.04.09
            '   前処理（文字列の削除／変換）を行う
            If HashiraData.HSR_BefTableValue.P_CB_BeforeReplace Then
                If F_BerReplace(TempInFile, TempOutFile, HashiraData.HSR_BefTableValue, ErrMessage) = False Then Return False
                Call F_DeleteFile(TempInFile, True)
                TempInFile = TempOutFile
                Call F_GetTempFile(g_DefaultTempPath & "TempOutFile.txt", TempOutFile)
                If F_ChangeExtension(TempOutFile, F_GetFileExtension(HashiraData.HSR_OutFile, False), TempOutFile) = False Then
                    Call F_GetTempFile(g_DefaultTempPath & "TempOutFile.txt", TempOutFile)
                End If
            End If

            'MCSの場合、保存処理を行う。
            If LCase(F_GetFileExtension(HashiraData.HSR_InFile, False)) = LCase("mcs") Then
                If Not F_KakoBeforeText(TempInFile, HozonList) Then Return False
            End If

            'パラメータファイルを作成する。
            Call F_HsrSavePara3(TempPara, 1, HashiraData)

            'Perlの呼び出し
            If Not F_Hashira3ExecutePerl2(g_PerlPath, TempInFile, TempOutFile, TempPara, TempKisuTableFile, TempGusuTableFile, ErrMessage) Then Return False

            'MCSの場合、HTMLコードタグを元に戻す処理を行う
            If LCase(F_GetFileExtension(HashiraData.HSR_InFile, False)) = LCase("mcs") Then
                If Not F_KakoAfterText(TempOutFile, HozonList) Then Return False
            End If
            ' filecode starts at 0 and the result of F_GetFileEncodeNo is not checked, so if the
            ' call leaves filecode unchanged, the output goes through conversion. Code 2 matches
            ' the mode used for the temporary copies, so the output is copied as it is; any other
            ' code sends it through F_CodeConvert mode 1.
            Dim filecode As Integer = 0
            Call F_GetFileEncodeNo(HashiraData.HSR_InFile, filecode, ErrMessage)
            If filecode = 2 Then
                If F_CopyFile(TempOutFile, HashiraData.HSR_OutFile, True) = False Then Return False
            Else
                If F_CodeConvert(TempOutFile, HashiraData.HSR_OutFile, 1, True, ErrMessage) = False Then Return False
            End If

            Return True

        Catch ex As Exception
            Return False
        Finally
            ' This block runs after every return inside the Try, including each early Return
            ' False, so every temporary path still held in these variables is passed to
            ' F_DeleteFile.
            Call F_DeleteFile(TempInFile, True)
            Call F_DeleteFile(TempOutFile, True)
            Call F_DeleteFile(TempPara, True)
            Call F_DeleteFile(TempKisuTableFile, True)
            Call F_DeleteFile(TempGusuTableFile, True)
        End Try
    End Function
    '***********************************************************************************************************************
    '* サブ　　名：F_CheckErrHashiraFile
    '* 機能　　　：実行時におけるエラーを取得するサブ
    '*　　　　　　①対象ファイル、ファイルの拡張子の判定
    '*　　　　　　②つの種類の入力チェックファイル存在チェック
    '* テーブル　：
    '* 返り値　　：True:チェックＯＫ、Flase:チェックＮＧ
    '* 備考　　　：呼出先　　：F_ExistFile
    '*　　　　　　　　　　　：F_MakeFile
    '*　　　　　　　　　　　：F_GetTempFolder
    '*　　　　　　　　　　　：F_CopyFile
    '*　　　　　　　　　　　：F_DeleteFile
    '*　　　　　　　　　　　：F_CheckTable3
    '*　　　　　　呼び出し元　：各処理でエラーが発生した時
    '***********************************************************************************************************************
    Public Function F_CheckErrHashiraFile(ByRef HashiraData As T_PARAData, _
                                          ByRef ErrMessage As String, _
                                          ByRef TempTableCheck As String) As Boolean
        ' Checks the settings in a fixed order and stops at the first problem, putting its message
        ' into ErrMessage and returning False. The checks cover the input and output paths, the
        ' per-page conditions and counts, the table and pre-process settings through
        ' F_CheckErrTable and F_CheckErrBefReplace, and the fixed-string fallback. They also test
        ' whether the output file can be replaced or created, and check the content of each table
        ' through F_CheckTable3. TempTableCheck is cleared on success; after a table content error
        ' it holds the temporary path passed to F_CheckTable3.
        ErrMessage = ""
        TempTableCheck = ""

        Try
            If HashiraData.HSR_InFile = "" Then
                ErrMessage = "入力ファイルが指定されていないため、実行できません。"
                Return False
            End If

            '入力ファイル名が存在するか確認
            If F_ExistFile(HashiraData.HSR_InFile, True) = False Then
                ErrMessage = "入力ファイルが存在しないため、実行できません。"
                Return False
            End If
            If HashiraData.HSR_OutFile = "" Then
                ErrMessage = "出力ファイルが指定されていないため、実行できません。"
                Return False
            End If
            '出力ファイルのパスからドライブが存在するか確認
            If F_GetDriveExistence(HashiraData.HSR_OutFile) = False Then
                ErrMessage = "出力ファイルのドライブが存在しないため、実行できません。"
                Return False
            End If

            '出力フォルダが存在するか確認し、存在しない場合フォルダを作成する
            If F_MakeFolder(F_GetFolderPath(HashiraData.HSR_OutFile)) = False Then
                ErrMessage = "出力ファイルのフォルダが作成できないため、実行できません。"
                Return False
            End If

            '奇数頁,偶数頁もチェックする　2010.05.06		
            If HashiraData.HSR_AllPage = True Or HashiraData.HSR_OddPage = True Then
                '奇数ページにおいて条件の行が選択されていて条件が入力されていないか確認
                If HashiraData.HSR_KisuPara.P_Cmb_AbstRow <> "全ての行の" And HashiraData.HSR_KisuPara.P_TB_Condition = "" Then
                    ErrMessage = "奇数ページの柱として抽出する文字の条件が入力されていないため、実行できません。"
                    Return False
                End If
                '奇数ページにおいてすべて以外が選択されていて文字数が入力されていないか確認
                If HashiraData.HSR_KisuPara.P_Cmb_Range <> "全ての" And HashiraData.HSR_KisuPara.P_TB_Count = "" Then
                    ErrMessage = "奇数ページの柱として抽出する文字の文字数が入力されていないため、実行できません。"
                    Return False
                End If
            End If
            '奇数頁,偶数頁もチェックする　2010.05.06
            If (HashiraData.HSR_AllPage = True And HashiraData.HSR_KiGuSamePage = False) Or HashiraData.HSR_EvenPage = True Then
                '偶数ページにおいて条件の行が選択されていて条件が入力されていないかを確認
                If HashiraData.HSR_GusuPara.P_Cmb_AbstRow <> "全ての行の" And HashiraData.HSR_GusuPara.P_TB_Condition = "" Then
                    ErrMessage = "偶数ページの柱として抽出する文字の条件が入力されていないため、実行できません。"
                    Return False
                End If
                '偶数ページにおいてすべて以外が選択されていて文字数が入力されていないかを確認
                If HashiraData.HSR_GusuPara.P_Cmb_Range <> "全ての" And HashiraData.HSR_GusuPara.P_TB_Count = "" Then
                    ErrMessage = "偶数ページの柱として抽出する文字の文字数が入力されていないため、実行できません。"
                    Return False
                End If
            End If

            '変換テーブルが有りの場合
            If HashiraData.HSR_TableCheck Then
                If F_CheckErrTable(HashiraData, ErrMessage) = False Then Return False
            End If
            '2020.04.09
            '入力ファイルの前処理を行う場合に変換テーブルまたは削除文字列範囲が選択されていない場合
            If HashiraData.HSR_BefTableValue.P_CB_BeforeReplace = True Then
                If F_CheckErrBefReplace(HashiraData, ErrMessage) = False Then Return False
            End If

            ' The fallback checks apply only when the fallback is on and its choice number is 2.
            ' The page-count text must be non-empty and accepted by IsNumeric, which also accepts
            ' values such as "1.5".
            If HashiraData.HSR_KisuPara.P_CB_UseHashira = True Then
                If HashiraData.HSR_KisuPara.P_RBtn_UseHashira = 2 Then
                    '抽出した柱文字がない場合に指定する固定文字列のチェック
                    If HashiraData.HSR_KisuPara.P_TB_UseHashiraNini = "" Then
                        ErrMessage = "奇数ページの頁内で抽出した柱文字がない場合に使用する固定文字列が指定されていないため、実行できません。"
                        Return False
                    End If
                    '指定ページ数のチェック
                    If HashiraData.HSR_KisuPara.P_CB_NiniSet_Jyoken = True Then
                        If HashiraData.HSR_KisuPara.P_TB_NiniSet_JyokenPage = "" Then
                            ErrMessage = "奇数ページの頁内で抽出した柱文字がない場合に使用する指定ページ数が指定されていないため、実行できません。"
                            Return False
                        End If
                        If Not IsNumeric(HashiraData.HSR_KisuPara.P_TB_NiniSet_JyokenPage) Then
                            ErrMessage = "奇数ページの頁内で抽出した柱文字がない場合に使用する指定ページ数に数値が指定されていないため、実行できません。"
                            Return False
                        End If
                    End If
                End If
            End If

            ' The even-page fallback is checked whenever its own flag is on, whatever page-range
            ' choices were made above.
            If HashiraData.HSR_GusuPara.P_CB_UseHashira = True Then
                If HashiraData.HSR_GusuPara.P_RBtn_UseHashira = 2 Then
                    '抽出した柱文字がない場合に指定する固定文字列のチェック
                    If HashiraData.HSR_GusuPara.P_TB_UseHashiraNini = "" Then
                        ErrMessage = "偶数ページの頁内で抽出した柱文字がない場合に使用する固定文字列が指定されていないため、実行できません。"
                        Return False
                    End If
                    '指定ページ数のチェック
                    If HashiraData.HSR_GusuPara.P_CB_NiniSet_Jyoken = True Then
                        If HashiraData.HSR_GusuPara.P_TB_NiniSet_JyokenPage = "" Then
                            ErrMessage = "偶数ページの頁内で抽出した柱文字がない場合に使用する指定ページ数が指定されていないため、実行できません。"
                            Return False
                        End If
                        If Not IsNumeric(HashiraData.HSR_GusuPara.P_TB_NiniSet_JyokenPage) Then
                            ErrMessage = "偶数ページの頁内で抽出した柱文字がない場合に使用する指定ページ数に数値が指定されていないため、実行できません。"
                            Return False
                        End If
                    End If
                End If
            End If

            Dim Errcnt As Long
            Dim AddFlg As Boolean
            Dim ErrFlg As Boolean
            Dim tempfile As String
            Dim tempnewfolder As String

            tempfile = ""
            tempnewfolder = ""
            ' The folder from F_GetTempFolder holds a copy of an existing output file while the
            ' write test runs.
            Call F_GetTempFolder(g_DefaultTempPath, tempnewfolder)
            '出力先に既存ファイルがある場合
            If F_ExistFile(HashiraData.HSR_OutFile, True) Then
                'ファイルを一時フォルダに複写する
                tempfile = tempnewfolder & F_GetFileName(HashiraData.HSR_OutFile)
                Call F_CopyFile(HashiraData.HSR_OutFile, tempfile, True)
                If F_DeleteFile(HashiraData.HSR_OutFile, True) = False Then
                    ErrMessage = "出力ファイルが削除できないため、実行できません。"
                    Return False
                End If
                Call F_CopyFile(tempfile, HashiraData.HSR_OutFile, True)
                Call F_DeleteFile(tempfile, True)
            Else
                If F_MakeFile(HashiraData.HSR_OutFile) = False Then
                    ErrMessage = "出力ファイルが作成できないため、実行できません。"
                    Return False
                End If
                Call F_DeleteFile(HashiraData.HSR_OutFile, True)
            End If

            ' The name of the result file is fixed before the table checks, so every F_CheckTable3
            ' call writes to the same file.
            Call F_GetTempFile(g_DefaultTempPath & "TempTableCheck.txt", TempTableCheck)

            '変換テーブルチェックTrue:OK,False:NG
            '引数：チェックした結果記録先一時ファイル、操作前処理で使用する変換テーブルかのフラグ、チェックＯＫの場合でも記録先一時ファイル作成フラグ
            Errcnt = 0
            AddFlg = True
            ErrFlg = False
            If HashiraData.HSR_KisuPara.P_TB_UseTable <> "" Then
                Errcnt = F_CheckTable3(TempTableCheck, HashiraData.HSR_KisuPara.P_TB_UseTable, g_DefaultTempPath, AddFlg)
                If Errcnt Then ErrFlg = True : AddFlg = False
            End If

            If HashiraData.HSR_GusuPara.P_TB_UseTable <> "" Then
                Errcnt = F_CheckTable3(TempTableCheck, HashiraData.HSR_GusuPara.P_TB_UseTable, g_DefaultTempPath, AddFlg)
                If Errcnt Then ErrFlg = True : AddFlg = False
            End If

            '変換前処理のテーブルの内容をチェック
            If HashiraData.HSR_BefTableValue.P_CB_BeforeReplace = True And HashiraData.HSR_BefTableValue.P_CB_BefRepUseTable = True Then
                Errcnt = F_CheckTable3(TempTableCheck, HashiraData.HSR_BefTableValue.P_TB_BefRepUseTableName, g_DefaultTempPath, AddFlg)
                If Errcnt Then ErrFlg = True
            End If


            ' If ErrFlg is set while AddFlg is still True, only the pre-process table failed,
            ' which gives the pre-process message; for example, an odd-page table with no errors
            ' and a pre-process table with one error. Any page-table error sets AddFlg to False
            ' and gives the general table message instead.
            If ErrFlg Then
                If AddFlg Then
                    ErrMessage = "入力ファイルの前処理に指定している変換テーブルにエラーがあるため、実行できません。"
                Else
                    ErrMessage = "変換テーブルファイルにエラーがあるため、実行できません。"
                End If
                Return False
            End If


            ' Clearing the path here means the caller receives "" whenever every table passed.
            TempTableCheck = ""

        Catch ex As Exception
            Return False
        Finally


        End Try


        Return True


    End Function

    '***********************************************************************************************************************
    '* サブ　　名：F_CheckErrTable
    '* 機能　　　：変換テーブルの指定と存在のチェック（F_CheckErrHashiraFile、変換テーブル設定画面から呼ぶ）
    '* 返り値　　：True:チェックＯＫ、Flase:チェックＮＧ（ErrMessageに内容）
    '***********************************************************************************************************************
    Public Function F_CheckErrTable(ByRef HashiraData As T_PARAData, ByRef ErrMessage As String) As Boolean
        ' Checks that the table files needed for the chosen page range are named and exist, and
        ' returns True when none of HSR_AllPage, HSR_OddPage and HSR_EvenPage is set. For all
        ' pages it is enough that one of the two names is set and one of the two files exists; for
        ' example, an existing odd-page table with an empty even-page name passes. For odd-only or
        ' even-only runs, only that page's table is checked.
        If HashiraData.HSR_AllPage Then
            ' 2010.06.11 1.07対応
            ' 同じファイルを使用していない場合はいずれか一方で設定があれば良い。
            If HashiraData.HSR_KisuPara.P_TB_UseTable = "" And HashiraData.HSR_GusuPara.P_TB_UseTable = "" Then
                ErrMessage = "変換テーブルファイルが指定されていないため、実行できません。"
                Return False
            End If
            '2010.06.11 1.07で追加
            '2020.04.09
            If (F_ExistFile(HashiraData.HSR_KisuPara.P_TB_UseTable, True) = False And F_ExistFile(HashiraData.HSR_GusuPara.P_TB_UseTable, True) = False) Then
                ErrMessage = "変換テーブルファイルが存在しないため、実行できません。"
                Return False
            End If
        Else
            ' HSR_OddPage is tested before HSR_EvenPage, so if both were set, only the odd-page
            ' table would be checked.
            If HashiraData.HSR_OddPage Then
                If HashiraData.HSR_KisuPara.P_TB_UseTable = "" Then
                    ErrMessage = "奇数ページの変換テーブルファイルが指定されていないため、実行できません。"
                    Return False
                End If
                '2010.06.11 1.07で追加
                If F_ExistFile(HashiraData.HSR_KisuPara.P_TB_UseTable, True) = False Then
                    ErrMessage = "奇数ページの変換テーブルファイルが存在しないため、実行できません。"
                    Return False
                End If
            Else
                If HashiraData.HSR_EvenPage Then
                    If HashiraData.HSR_GusuPara.P_TB_UseTable = "" Then
                        ErrMessage = "偶数ページの変換テーブルファイルが指定されていないため、実行できません。"
                        Return False
                    End If
                    '2010.07.11 1.07で追加
                    If F_ExistFile(HashiraData.HSR_GusuPara.P_TB_UseTable, True) = False Then
                        ErrMessage = "偶数ページの変換テーブルファイルが存在しないため、実行できません。"
                        Return False
                    End If

                End If
            End If
        End If
        Return True
    End Function

    '***********************************************************************************************************************
    '* サブ　　名：F_CheckErrBefReplace
    '* 機能　　　：入力ファイルの前処理の設定のチェック（F_CheckErrHashiraFile、付加情報設定画面から呼ぶ）
    '* 返り値　　：True:チェックＯＫ、Flase:チェックＮＧ（ErrMessageに内容）
    '***********************************************************************************************************************
    Public Function F_CheckErrBefReplace(ByRef HashiraData As T_PARAData, ByRef ErrMessage As String) As Boolean
        ' Requires at least one pre-process action, either delete ranges or a table. With delete
        ' ranges, at least one of the four characters must be set, and each pair must be either
        ' complete or empty. For example, Start1 "<" with an empty End1 fails, while Start1 "<"
        ' and End1 ">" with both second-pair fields empty passes. Pair 1 is reported as the
        ' odd-page range and pair 2 as the even-page range.
        If HashiraData.HSR_BefTableValue.P_CB_BefRepBetweenDelete = False And _
                HashiraData.HSR_BefTableValue.P_CB_BefRepUseTable = False Then
            ErrMessage = "入力ファイルの前処理で実行する処理が選択されていないため、実行できません。"
            Return False
        End If
        If HashiraData.HSR_BefTableValue.P_CB_BefRepBetweenDelete = True Then
            '前処理の削除文字列範囲チェック
            If HashiraData.HSR_BefTableValue.P_TB_BefRepStartChara1 = "" And _
                    HashiraData.HSR_BefTableValue.P_TB_BefRepEndChara1 = "" And _
                    HashiraData.HSR_BefTableValue.P_TB_BefRepStartChara2 = "" And _
                    HashiraData.HSR_BefTableValue.P_TB_BefRepEndChara2 = "" Then
                ErrMessage = "削除文字列範囲の先頭文字と末尾文字が１組以上指定されていないため、実行できません。"

                Return False
            End If
            '奇数ページの削除文字列範囲のチェック
            If (HashiraData.HSR_BefTableValue.P_TB_BefRepStartChara1 = "" And HashiraData.HSR_BefTableValue.P_TB_BefRepEndChara1 <> "") Or _
                (HashiraData.HSR_BefTableValue.P_TB_BefRepStartChara1 <> "" And HashiraData.HSR_BefTableValue.P_TB_BefRepEndChara1 = "") Then
                ErrMessage = "奇数ページの削除文字列範囲の先頭文字と末尾文字が両方指定されていないため、実行できません。"
                Return False
            End If
            '偶数ページの削除文字列範囲のチェック
            If (HashiraData.HSR_BefTableValue.P_TB_BefRepStartChara2 = "" And HashiraData.HSR_BefTableValue.P_TB_BefRepEndChara2 <> "") Or _
                (HashiraData.HSR_BefTableValue.P_TB_BefRepStartChara2 <> "" And HashiraData.HSR_BefTableValue.P_TB_BefRepEndChara2 = "") Then
                ErrMessage = "偶数ページの削除文字列範囲の先頭文字と末尾文字が両方指定されていないため、実行できません。"
                Return False
            End If
        End If
        ' With a table, only its existence is checked here; its content is checked later by
        ' F_CheckTable3 inside F_CheckErrHashiraFile.
        If HashiraData.HSR_BefTableValue.P_CB_BefRepUseTable = True Then
            '前処理で変換テーブルを使用する場合の変換テーブルチェック
            If F_ExistFile(HashiraData.HSR_BefTableValue.P_TB_BefRepUseTableName, True) = False Then
                ErrMessage = "入力ファイルの前処理で指定されている変換テーブルが存在しないため、実行できません。"
                Return False
            End If

        End If
        Return True
    End Function



    '***********************************************************************************************************************
    '* サブ　　名：F_HashiraRun
    '* 機能　　　：設定をチェックして柱抽出を行う（変換テーブルを使う時は奇数・偶数ページのテーブルを渡す）
    '* 返り値　　：True:正常終了、False:エラー（チェックのエラーはErrMessageに内容）
    '* 備考　　　：呼び出し元　：実行、一括処理、起動処理（/AUTO）
    '***********************************************************************************************************************
    Public Function F_HashiraRun(ByRef HashiraData As T_PARAData, ByRef ErrMessage As String, ByRef TempTableCheck As String) As Boolean
        ' Checks the settings first and runs only when every check passes. Table names are passed
        ' only when HSR_TableCheck is True; otherwise both are "" and F_HashiraExe3 uses no table
        ' even if names are stored. When F_HashiraExe3 itself fails, ErrMessage stays "", because
        ' the check cleared it and the run step returns no message, so an empty ErrMessage with
        ' False marks a run failure rather than a check failure.
        If F_CheckErrHashiraFile(HashiraData, ErrMessage, TempTableCheck) = False Then Return False
        If HashiraData.HSR_TableCheck Then
            Return F_HashiraExe3(HashiraData.HSR_KisuPara.P_TB_UseTable, HashiraData.HSR_GusuPara.P_TB_UseTable, HashiraData)
        End If
        Return F_HashiraExe3("", "", HashiraData)
    End Function
End Module
