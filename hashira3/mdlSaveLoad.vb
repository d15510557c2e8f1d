' Converts between three text formats: a batch script of Perl command lines, a tab-separated
' settings file whose lines are tagged H0 to H26, and the T_PARAData structure. F_BatLoadPara
' reads the settings-file paths out of a batch script into g_ParaFileList, and F_BatSavePara
' writes that list back as a script, opening each listed file to decide which extra commands it
' needs. F_HsrSavePara3 writes a structure as tagged lines in a fixed order. F_HsrLoadPara3 reads
' them back, first calling F_GetHSRFileVersion, because the layout of the H10 line depends on the
' file's version. All readers and writers use Encoding.Default, so a file round-trips only under
' the same system code page.
Option Explicit On
Option Strict On

Imports System.IO
Imports System.Text

Module mdlSaveLoad
    ''' <summary>
    ''' Appends to g_ParaFileList the settings-file path found on each script line that mentions
    ''' hsr_mcb2.pl or hashira3.pl. The list is never cleared here, so repeated calls accumulate
    ''' entries. Entries added before a failure stay in the list. Returns False when no line matched
    ''' or when reading or parsing threw, and True otherwise.
    ''' </summary>
    Public Function F_BatLoadPara(ByVal LoadFileName As String) As Boolean
        Dim sr As StreamReader = Nothing
        Dim textline As String
        ' Counts matched lines. It is a Short, so a count past 32767 would overflow, raise an
        ' exception and take the Catch path.
        Dim IDCnt As Short
        Dim LoadSplit() As String '設定ファイルの項目分割用

        Try
            ' Uses the same encoding as F_BatSavePara, so non-ASCII paths written by that method
            ' read back unchanged.
            sr = New StreamReader(LoadFileName, System.Text.Encoding.Default)

            'ファイル読み込み
            textline = sr.ReadLine()
            IDCnt = 0
            While (Not textline Is Nothing)

                ' The two script names are tested in this order, so a line that contains both is
                ' split on hsr_mcb2.pl only. F_BatSavePara itself writes only hashira3.pl lines.
                If InStr(1, textline, "hsr_mcb2.pl") > 0 Then
                    LoadSplit = Split(textline, "hsr_mcb2.pl")
                    ' The text after the script name has the form: quote, space, quote, path,
                    ' quote, as F_BatSavePara writes it. Mid from position 4 for Len-4 characters
                    ' drops the leading three characters and the closing quote. For example, with
                    ' a tail of the quote, a space, a quote, a.hsr and a closing quote (9
                    ' characters), the result is Mid(tail, 4, 5), which is a.hsr. A tail shorter
                    ' than 4 characters gives a negative length, so Mid throws and the method
                    ' returns False.
                    g_ParaFileList.Add(Mid(LoadSplit(1), 4, Len(LoadSplit(1)) - 4))
                    IDCnt += 1S
                ElseIf InStr(1, textline, "hashira3.pl") > 0 Then
                    LoadSplit = Split(textline, "hashira3.pl")
                    g_ParaFileList.Add(Mid(LoadSplit(1), 4, Len(LoadSplit(1)) - 4))
                    IDCnt += 1S
                End If

                textline = sr.ReadLine()
            End While
            sr.Close()

            ' A readable script with no matching line still counts as a failure, so the caller can
            ' tell it apart from a script that has settings files.
            If IDCnt = 0 Then
                Return False
            End If

        Catch ex As System.Exception
            'ファイルオープンに失敗した時

            If Not sr Is Nothing Then sr.Close()
            ' Any exception returns False. This covers an open failure, a bad tail in Mid and an
            ' overflow of the counter.
            Return False
        End Try

        Return True
    End Function


    ''' <summary>
    ''' Writes a batch script to filename, overwriting it, that runs hashira3.pl once for each entry
    ''' of g_ParaFileList. When a listed settings file enables a table on its H10 line, the script
    ''' also gets the replace3.pl and sub.pl steps and the cleanup for that file. The result is True
    ''' whenever no exception escapes. Exceptions are not caught here and go to the caller.
    ''' </summary>
    Public Function F_BatSavePara(ByVal filename As String) As Boolean
        Dim i As Integer
        i = 0

        Dim stm As StreamWriter
        ' The writer is opened outside any Try, so an unwritable path throws to the caller instead
        ' of returning False. The False argument makes it truncate the file rather than append.
        stm = New StreamWriter(filename, False, System.Text.Encoding.Default)

        Dim outName As String
        Dim tableName As String


        outName = ""
        tableName = ""

        ' With an empty list the file is created empty, with no exit line, and the method still
        ' returns True.
        If g_ParaFileList.Count <> 0 Then
            'パラメータファイル毎のループ
            For i = 0 To g_ParaFileList.Count - 1

                ' Command format is the Perl path, then the quoted script path under the
                ' application folder, then the quoted settings-file path. F_BatLoadPara depends on
                ' exactly this spacing and quoting to recover the path.
                stm.WriteLine(g_PerlPath & " """ & Application.StartupPath & "\hashira3.pl""" & " """ & g_ParaFileList(i) & """")

                'hsr読み込み
                If F_ExistFile(g_ParaFileList(i), True) = True Then
                    Dim sr As StreamReader
                    Dim textline As String
                    Dim HSRSplit() As String '設定ファイルの項目分割用
                    sr = New StreamReader(g_ParaFileList(i), System.Text.Encoding.Default)

                    'ファイル読み込み
                    textline = sr.ReadLine()
                    While (Not textline Is Nothing)

                        HSRSplit = Split(textline, gc_Tab) '設定ファイルの項目分割を行う
                        ' H3 comes before H10 in files written by F_HsrSavePara3, so outName
                        ' already holds this file's output name when H10 is reached.
                        If Left(textline, 2) = "H3" Then
                            ' outName keeps its value across loop iterations and across files. The
                            ' table commands below use the most recent H3 value seen.
                            outName = HSRSplit(1)
                        ElseIf Left(textline, 3) = "H10" Then
                            ' F_HsrSavePara3 writes 1 in this field when HSR_TableCheck is on.
                            ' Field 2 is the first table name on that line, which is the
                            ' HSR_KisuPara table in the current layout. An empty name suppresses
                            ' the extra commands.
                            If HSRSplit(1) = "1" Then
                                tableName = HSRSplit(2)
                                If tableName <> "" Then

                                    ' These four lines are written in a fixed order. replace3.pl
                                    ' runs on the settings file, then sub.pl runs on the output
                                    ' file named by H3, and only afterwards are temp.txt and
                                    ' sub.pl deleted from the application folder. Deleting sub.pl
                                    ' before running it would break the step.
                                    stm.WriteLine(g_PerlPath & " """ & Application.StartupPath & "\replace3.pl""" & " """ & g_ParaFileList(i) & """")
                                    stm.WriteLine(g_PerlPath & " """ & Application.StartupPath & "\sub.pl""" & " """ & outName & """")
                                    stm.WriteLine("del """ & Application.StartupPath & "\temp.txt""")
                                    stm.WriteLine("del """ & Application.StartupPath & "\sub.pl""")

                                End If
                            End If
                        End If

                        textline = sr.ReadLine()
                    End While
                    sr.Close()

                End If

            Next i
            ' Written once after all files, and only when the list was non-empty.
            stm.WriteLine("exit")
        End If

        stm.Close()
        Return True

    End Function

    ''' <summary>
    ''' Fills HashiraData from a tagged settings file. Each recognised tag sets its fields with
    ''' validation and defaults. The method then fills gaps left by absent tags and derives
    ''' HSR_AllTableName. Returns False if the file is missing, in which case HashiraData is
    ''' untouched. Returns False on any exception while parsing, in which case HashiraData has been
    ''' cleared and then partly filled.
    ''' </summary>
    Public Function F_HsrLoadPara3(ByVal loadfilename As String, ByRef HashiraData As T_PARAData) As Boolean
        Dim ErrMessage As String
        ErrMessage = ""

        ' Checked before F_ClearGlobalData, so a missing file leaves the caller's data as it was.
        If Not System.IO.File.Exists(loadfilename) Then
            Return False
        End If

        Dim i As Integer
        Dim havedata() As Boolean

        ' Slots 1 to 26 are written below. If g_SetteiNoMax were below 26, the index would throw
        ' and the load would return False.
        ReDim havedata(g_SetteiNoMax)

        For i = 1 To g_SetteiNoMax
            havedata(i) = False
        Next i

        Dim linea As String
        Dim lineSp() As String '設定ファイルの項目分割用
        Dim MessageView As Boolean = False

        Dim FromFileVersion As String
        FromFileVersion = ""

        '設定ファイルバージョン取得
        If F_GetHSRFileVersion(loadfilename, FromFileVersion, MessageView) = False Then
            ' Fallback when the version cannot be read. The version is built without a dot between
            ' Minor and Build, so version 3.1.5 gives the string 3.15, which is then compared as a
            ' number at H10.
            FromFileVersion = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & My.Application.Info.Version.Build
        End If


        Dim sr As StreamReader = Nothing
        Try

            ' Reset happens before the first read. Tags missing from the file therefore keep
            ' whatever F_ClearGlobalData set, unless the fallbacks after the loop replace them.
            F_ClearGlobalData(HashiraData)

            sr = New StreamReader(loadfilename, System.Text.Encoding.Default)

            'ファイル読み込み

            While (True)
                linea = sr.ReadLine()
                If linea Is Nothing Then
                    Exit While
                End If

                ' Five extra tabs guarantee indexes 0 to 5 exist on every line, even a line that
                ' is only a tag. Indexes 6 and 7 still need real fields: H5, H16 and H24 read
                ' index 6, so their lines need at least two original fields. H26 reads index 7, so
                ' it needs three. A shorter H26 line, for example the tag plus True, yields
                ' indexes 0 to 6, so reading index 7 throws and the whole load returns False.
                linea = linea & gc_Tab & gc_Tab & gc_Tab & gc_Tab & gc_Tab

                lineSp = Split(linea, gc_Tab) '設定ファイルの項目分割を行う
                If UBound(lineSp) >= 1 Then

                    ' Tags not listed here are skipped silently, including the H0 version line and
                    ' any tag above H26. Tags may appear in any order, except that the older H10
                    ' layout depends on H4.
                    Select Case lineSp(0)
                        Case "H1" 'MCB2
                            havedata(1) = True
                            ' Only an exact 0 clears HSR_DelPage. Any other value, including an
                            ' empty field, sets it.
                            If lineSp(2) = "0" Then
                                HashiraData.HSR_DelPage = False
                            ElseIf lineSp(2) = "1" Then
                                HashiraData.HSR_DelPage = True
                            Else
                                HashiraData.HSR_DelPage = True
                            End If
                        Case "H2" 'ファイル名（入力用）
                            havedata(2) = True
                            HashiraData.HSR_InFile = lineSp(1)

                        Case "H3" 'ファイル名（出力用）
                            havedata(3) = True
                            HashiraData.HSR_OutFile = lineSp(1)

                        Case "H4" '奇数ページか偶数ページか
                            havedata(4) = True
                            ' Exactly one of the three page flags ends up True. An unrecognised
                            ' value falls back to the same state as the all-pages value.
                            If lineSp(1) = "全" Then
                                HashiraData.HSR_AllPage = True
                                HashiraData.HSR_OddPage = False
                                HashiraData.HSR_EvenPage = False
                            ElseIf lineSp(1) = "奇" Then
                                HashiraData.HSR_AllPage = False
                                HashiraData.HSR_OddPage = True
                                HashiraData.HSR_EvenPage = False
                            ElseIf lineSp(1) = "偶" Then
                                HashiraData.HSR_AllPage = False
                                HashiraData.HSR_OddPage = False
                                HashiraData.HSR_EvenPage = True
                            Else
                                HashiraData.HSR_AllPage = True
                                HashiraData.HSR_OddPage = False
                                HashiraData.HSR_EvenPage = False
                            End If

                        Case "H5" '奇数柱設定
                            havedata(5) = True
                            ' Only the four listed row modes are accepted. Anything else becomes
                            ' the first of them, so the stored value always matches one of the
                            ' listed options. The range field at index 5 is handled the same way,
                            ' with its own three options.
                            If lineSp(1) = "行頭が" Or lineSp(1) = "行末が" Or lineSp(1) = "行中に" Or lineSp(1) = "全ての行の" Then
                                HashiraData.HSR_KisuPara.P_Cmb_AbstRow = lineSp(1)
                            Else
                                HashiraData.HSR_KisuPara.P_Cmb_AbstRow = "行頭が"
                            End If
                            HashiraData.HSR_KisuPara.P_TB_Condition = lineSp(2)
                            HashiraData.HSR_KisuPara.P_TB_Before = lineSp(3)
                            HashiraData.HSR_KisuPara.P_TB_After = lineSp(4)
                            If lineSp(5) = "全ての" Or lineSp(5) = "先頭から" Or lineSp(5) = "末尾から" Then
                                HashiraData.HSR_KisuPara.P_Cmb_Range = lineSp(5)
                            Else
                                HashiraData.HSR_KisuPara.P_Cmb_Range = "全ての"
                            End If
                            ' The count is kept only if F_CheckHanSuuji accepts it. Otherwise it
                            ' is blanked. ErrMessage receives that function's message but is not
                            ' shown or returned.
                            If F_CheckHanSuuji(lineSp(6), ErrMessage) = True Then
                                HashiraData.HSR_KisuPara.P_TB_Count = lineSp(6)
                            Else
                                HashiraData.HSR_KisuPara.P_TB_Count = ""
                            End If

                        Case "H6" '奇数の条件
                            havedata(6) = True

                            ' Each of the six values sets exactly one of the four radio flags. The
                            ' 全同/全逆 pair differs only in P_CB_AbstAll, and the 始終同/始終逆 pair only
                            ' in P_CB_AbstSE. 最初 and 最後 leave the check flags as they were. An
                            ' unrecognised value changes nothing, although havedata(6) is still
                            ' marked.
                            If lineSp(1) = "全同" Then
                                HashiraData.HSR_KisuPara.P_RBtn_AbstAll = True
                                HashiraData.HSR_KisuPara.P_RBtn_AbstS = False
                                HashiraData.HSR_KisuPara.P_RBtn_AbstE = False
                                HashiraData.HSR_KisuPara.P_RBtn_AbstSE = False

                                HashiraData.HSR_KisuPara.P_CB_AbstAll = False
                            ElseIf lineSp(1) = "全逆" Then
                                HashiraData.HSR_KisuPara.P_RBtn_AbstAll = True
                                HashiraData.HSR_KisuPara.P_RBtn_AbstS = False
                                HashiraData.HSR_KisuPara.P_RBtn_AbstE = False
                                HashiraData.HSR_KisuPara.P_RBtn_AbstSE = False

                                HashiraData.HSR_KisuPara.P_CB_AbstAll = True
                            ElseIf lineSp(1) = "最初" Then
                                HashiraData.HSR_KisuPara.P_RBtn_AbstS = True
                                HashiraData.HSR_KisuPara.P_RBtn_AbstAll = False
                                HashiraData.HSR_KisuPara.P_RBtn_AbstE = False
                                HashiraData.HSR_KisuPara.P_RBtn_AbstSE = False

                            ElseIf lineSp(1) = "最後" Then
                                HashiraData.HSR_KisuPara.P_RBtn_AbstE = True
                                HashiraData.HSR_KisuPara.P_RBtn_AbstS = False
                                HashiraData.HSR_KisuPara.P_RBtn_AbstAll = False
                                HashiraData.HSR_KisuPara.P_RBtn_AbstSE = False


                            ElseIf lineSp(1) = "始終同" Then
                                HashiraData.HSR_KisuPara.P_RBtn_AbstSE = True
                                HashiraData.HSR_KisuPara.P_RBtn_AbstAll = False
                                HashiraData.HSR_KisuPara.P_RBtn_AbstS = False
                                HashiraData.HSR_KisuPara.P_RBtn_AbstE = False

                                HashiraData.HSR_KisuPara.P_CB_AbstSE = False
                            ElseIf lineSp(1) = "始終逆" Then
                                HashiraData.HSR_KisuPara.P_RBtn_AbstSE = True
                                HashiraData.HSR_KisuPara.P_RBtn_AbstAll = False
                                HashiraData.HSR_KisuPara.P_RBtn_AbstS = False
                                HashiraData.HSR_KisuPara.P_RBtn_AbstE = False

                                HashiraData.HSR_KisuPara.P_CB_AbstSE = True

                            End If

                        Case "H7" '奇数付け足し
                            havedata(7) = True
                            HashiraData.HSR_KisuPara.P_TB_AddBefore = lineSp(1)
                            HashiraData.HSR_KisuPara.P_TB_AddAfter = lineSp(2)

                        Case "H8" '偶数付け足し
                            havedata(8) = True
                            HashiraData.HSR_GusuPara.P_TB_AddBefore = lineSp(1)
                            HashiraData.HSR_GusuPara.P_TB_AddAfter = lineSp(2)

                        Case "H9" '奇数柱と柱の間の文字列 
                            havedata(9) = True
                            HashiraData.HSR_KisuPara.P_TB_BetweenHashira = lineSp(1)

                        Case "H10" '対象テーブル 
                            havedata(10) = True
                            ' Only 0 clears HSR_TableCheck, so an empty field turns table use on.
                            If lineSp(1) = "0" Then
                                HashiraData.HSR_TableCheck = False
                            Else
                                HashiraData.HSR_TableCheck = True
                            End If

                            ' Files newer than 3.11 store both table names plus a same-table flag.
                            ' When that flag reads true in any case, the HSR_GusuPara table is
                            ' overwritten with the HSR_KisuPara one. For example, version 3.15
                            ' gives 3.15 > 3.11 and takes this branch. A non-numeric version
                            ' string makes CDbl throw, and the load returns False.
                            If CDbl(FromFileVersion) > 3.11 Then
                                HashiraData.HSR_KisuPara.P_TB_UseTable = lineSp(2)
                                HashiraData.HSR_GusuPara.P_TB_UseTable = lineSp(3)
                                If LCase(lineSp(4)) = "true" Then
                                    HashiraData.HSR_KiGuSameTable = True
                                    HashiraData.HSR_GusuPara.P_TB_UseTable = HashiraData.HSR_KisuPara.P_TB_UseTable
                                Else
                                    HashiraData.HSR_KiGuSameTable = False
                                End If

                            Else
                                ' The older layout has a single table name, routed by page mode.
                                ' This depends on H4 having been read earlier in the file, which
                                ' is true of files written by F_HsrSavePara3. If H10 came first,
                                ' the flags would still hold the values from F_ClearGlobalData.
                                If HashiraData.HSR_AllPage = True Or HashiraData.HSR_OddPage = True Then
                                    HashiraData.HSR_KisuPara.P_TB_UseTable = lineSp(2)
                                ElseIf HashiraData.HSR_EvenPage Then
                                    HashiraData.HSR_GusuPara.P_TB_UseTable = lineSp(2)
                                End If
                            End If

                        Case "H11" '奇数柱を設定するか
                            havedata(11) = True
                            If lineSp(1) = "0" Then
                                HashiraData.HSR_KisuPara.P_CB_UseHashira = False
                            Else
                                HashiraData.HSR_KisuPara.P_CB_UseHashira = True
                            End If

                        Case "H12" '見開きページを判定するかどうか
                            havedata(12) = True
                            If LCase(lineSp(1)) = "true" Then
                                HashiraData.HSR_MihirakiPage = True
                            Else
                                HashiraData.HSR_MihirakiPage = False
                            End If

                        Case "H13" 'ページを基に柱を判定する時の開始ページ
                            havedata(13) = True
                            ' CBool accepts True or False in any case, or a number. An empty or
                            ' other text field throws, which aborts the load. H15 parses the same
                            ' way.
                            HashiraData.HSR_KaishiTanPage = CBool(lineSp(1))

                        Case "H14" 'ページを基に柱を判定する時の開始ノンブル
                            havedata(14) = True
                            HashiraData.HSR_KaishiNombre = lineSp(1)

                        Case "H15" '奇数・偶数ページとも同じ設定を使用
                            havedata(15) = True
                            HashiraData.HSR_KiGuSamePage = CBool(lineSp(1))

                        Case "H16" '偶数柱設定
                            havedata(16) = True
                            If lineSp(1) = "行頭が" Or lineSp(1) = "行末が" Or lineSp(1) = "行中に" Or lineSp(1) = "全ての行の" Then
                                HashiraData.HSR_GusuPara.P_Cmb_AbstRow = lineSp(1)
                            Else
                                HashiraData.HSR_GusuPara.P_Cmb_AbstRow = "行頭が"
                            End If
                            HashiraData.HSR_GusuPara.P_TB_Condition = lineSp(2)
                            HashiraData.HSR_GusuPara.P_TB_Before = lineSp(3)
                            HashiraData.HSR_GusuPara.P_TB_After = lineSp(4)
                            If lineSp(5) = "全ての" Or lineSp(5) = "先頭から" Or lineSp(5) = "末尾から" Then
                                HashiraData.HSR_GusuPara.P_Cmb_Range = lineSp(5)
                            Else
                                HashiraData.HSR_GusuPara.P_Cmb_Range = "全ての"
                            End If
                            If F_CheckHanSuuji(lineSp(6), ErrMessage) = True Then
                                HashiraData.HSR_GusuPara.P_TB_Count = lineSp(6)
                            Else
                                HashiraData.HSR_GusuPara.P_TB_Count = ""
                            End If

                        Case "H17" '偶数の条件
                            havedata(17) = True
                            If lineSp(1) = "全同" Then
                                HashiraData.HSR_GusuPara.P_RBtn_AbstAll = True
                                HashiraData.HSR_GusuPara.P_RBtn_AbstS = False
                                HashiraData.HSR_GusuPara.P_RBtn_AbstE = False
                                HashiraData.HSR_GusuPara.P_RBtn_AbstSE = False

                                HashiraData.HSR_GusuPara.P_CB_AbstAll = False
                            ElseIf lineSp(1) = "全逆" Then
                                HashiraData.HSR_GusuPara.P_RBtn_AbstAll = True
                                HashiraData.HSR_GusuPara.P_RBtn_AbstS = False
                                HashiraData.HSR_GusuPara.P_RBtn_AbstE = False
                                HashiraData.HSR_GusuPara.P_RBtn_AbstSE = False

                                HashiraData.HSR_GusuPara.P_CB_AbstAll = True
                            ElseIf lineSp(1) = "最初" Then
                                HashiraData.HSR_GusuPara.P_RBtn_AbstS = True
                                HashiraData.HSR_GusuPara.P_RBtn_AbstAll = False
                                HashiraData.HSR_GusuPara.P_RBtn_AbstE = False
                                HashiraData.HSR_GusuPara.P_RBtn_AbstSE = False

                            ElseIf lineSp(1) = "最後" Then
                                HashiraData.HSR_GusuPara.P_RBtn_AbstE = True
                                HashiraData.HSR_GusuPara.P_RBtn_AbstS = False
                                HashiraData.HSR_GusuPara.P_RBtn_AbstAll = False
                                HashiraData.HSR_GusuPara.P_RBtn_AbstSE = False


                            ElseIf lineSp(1) = "始終同" Then
                                HashiraData.HSR_GusuPara.P_RBtn_AbstSE = True
                                HashiraData.HSR_GusuPara.P_RBtn_AbstAll = False
                                HashiraData.HSR_GusuPara.P_RBtn_AbstS = False
                                HashiraData.HSR_GusuPara.P_RBtn_AbstE = False

                                HashiraData.HSR_GusuPara.P_CB_AbstSE = False
                            ElseIf lineSp(1) = "始終逆" Then
                                HashiraData.HSR_GusuPara.P_RBtn_AbstSE = True
                                HashiraData.HSR_GusuPara.P_RBtn_AbstAll = False
                                HashiraData.HSR_GusuPara.P_RBtn_AbstS = False
                                HashiraData.HSR_GusuPara.P_RBtn_AbstE = False

                                HashiraData.HSR_GusuPara.P_CB_AbstSE = True
                            End If

                        Case "H18" '偶数柱と柱の間の文字列 
                            havedata(18) = True
                            HashiraData.HSR_GusuPara.P_TB_BetweenHashira = lineSp(1)

                        Case "H19" '偶数柱を設定するか
                            havedata(19) = True
                            If lineSp(1) = "0" Then
                                HashiraData.HSR_GusuPara.P_CB_UseHashira = False
                            Else
                                HashiraData.HSR_GusuPara.P_CB_UseHashira = True
                            End If

                        Case "H20" '環境テーブル
                            havedata(20) = True
                            ' Only false in any case clears the flag, so an empty field sets it.
                            ' The second field goes through CBool and must parse, and
                            ' F_HsrSavePara3 always writes True there.
                            If LCase(lineSp(1)) = "false" Then
                                HashiraData.HSR_KankyoTable_HashiraNomi = False
                            Else
                                HashiraData.HSR_KankyoTable_HashiraNomi = True
                            End If


                            HashiraData.HSR_KankyoTable_KisuPageSaki = CBool(lineSp(2))

                        Case "H21" '奇数頁 柱文字のみ使用時の処理設定
                            havedata(21) = True
                            ' Only 1 or 2 are kept as numbers. Any other text maps to 0 without
                            ' throwing.
                            If lineSp(1) = "1" Or lineSp(1) = "2" Then
                                HashiraData.HSR_KisuPara.P_RBtn_UseHashira = CInt(lineSp(1))
                            Else
                                HashiraData.HSR_KisuPara.P_RBtn_UseHashira = 0
                            End If

                            HashiraData.HSR_KisuPara.P_TB_UseHashiraNini = lineSp(2)

                            If LCase(lineSp(3)) = "true" Then
                                HashiraData.HSR_KisuPara.P_CB_NiniSet_Jyoken = True
                            Else
                                HashiraData.HSR_KisuPara.P_CB_NiniSet_Jyoken = False
                            End If

                            ' The page field is kept only if IsNumeric accepts it. Otherwise it is
                            ' blanked.
                            If IsNumeric(lineSp(4)) = True Then
                                HashiraData.HSR_KisuPara.P_TB_NiniSet_JyokenPage = lineSp(4)
                            Else
                                HashiraData.HSR_KisuPara.P_TB_NiniSet_JyokenPage = ""
                            End If


                        Case "H22" '偶数頁 柱文字のみ使用時の処理設定
                            havedata(22) = True
                            If lineSp(1) = "1" Or lineSp(1) = "2" Then
                                HashiraData.HSR_GusuPara.P_RBtn_UseHashira = CInt(lineSp(1))
                            Else
                                HashiraData.HSR_GusuPara.P_RBtn_UseHashira = 0
                            End If

                            HashiraData.HSR_GusuPara.P_TB_UseHashiraNini = lineSp(2)


                            If LCase(lineSp(3)) = "true" Then
                                HashiraData.HSR_GusuPara.P_CB_NiniSet_Jyoken = True
                            Else
                                HashiraData.HSR_GusuPara.P_CB_NiniSet_Jyoken = False
                            End If
                            If IsNumeric(lineSp(4)) = True Then
                                HashiraData.HSR_GusuPara.P_TB_NiniSet_JyokenPage = lineSp(4)
                            Else
                                HashiraData.HSR_GusuPara.P_TB_NiniSet_JyokenPage = ""
                            End If

                        Case "H23" '前処理項目

                            'P_CB_BeforeReplace に格納する
                            havedata(23) = True

                            If LCase(lineSp(1)) = LCase("True") Then
                                HashiraData.HSR_BefTableValue.P_CB_BeforeReplace = True
                            Else
                                HashiraData.HSR_BefTableValue.P_CB_BeforeReplace = False
                            End If

                        Case "H24" '前処理項目

                            'P_CB_BefRepBetweenDelete-開始文字列 P_TB_BefRepStartChara-終了文字列 P_TB_BefRepEndChara に格納する
                            havedata(24) = True
                            ' Unlike H23, this flag defaults to True. Only an explicit false in
                            ' any case clears it.
                            If LCase(lineSp(1)) = LCase("False") Then
                                HashiraData.HSR_BefTableValue.P_CB_BefRepBetweenDelete = False
                            Else
                                HashiraData.HSR_BefTableValue.P_CB_BefRepBetweenDelete = True
                            End If
                            HashiraData.HSR_BefTableValue.P_TB_BefRepStartChara1 = lineSp(2)
                            HashiraData.HSR_BefTableValue.P_TB_BefRepEndChara1 = lineSp(3)
                            HashiraData.HSR_BefTableValue.P_TB_BefRepStartChara2 = lineSp(4)
                            HashiraData.HSR_BefTableValue.P_TB_BefRepEndChara2 = lineSp(5)
                            If LCase(lineSp(6)) = LCase("True") Then
                                HashiraData.HSR_BefTableValue.P_CB_BefRepSameKIGU = True
                            Else
                                HashiraData.HSR_BefTableValue.P_CB_BefRepSameKIGU = False
                            End If

                        Case "H25" '前処理項目

                            'P_CB_BefRepUseTable P_TB_BefRepUseTableName に格納する
                            havedata(25) = True
                            If LCase(lineSp(1)) = LCase("True") Then
                                HashiraData.HSR_BefTableValue.P_CB_BefRepUseTable = True
                            Else
                                HashiraData.HSR_BefTableValue.P_CB_BefRepUseTable = False
                            End If
                            HashiraData.HSR_BefTableValue.P_TB_BefRepUseTableName = lineSp(2)
                        Case "H26" '柱名指定

                            havedata(26) = True
                            If LCase(lineSp(1)) = LCase("True") Then
                                HashiraData.HSR_AddHashiraString.P_CB_AddHashiraString = True
                            Else
                                HashiraData.HSR_AddHashiraString.P_CB_AddHashiraString = False
                            End If

                            If LCase(lineSp(2)) = LCase("True") Then
                                HashiraData.HSR_AddHashiraString.P_CB_AddHashiraBeforeSet = True
                            Else
                                HashiraData.HSR_AddHashiraString.P_CB_AddHashiraBeforeSet = False
                            End If

                            If LCase(lineSp(3)) = LCase("True") Then
                                HashiraData.HSR_AddHashiraString.P_CB_AddHashiraSameKIGU = True
                            Else
                                HashiraData.HSR_AddHashiraString.P_CB_AddHashiraSameKIGU = False
                            End If

                            ' The start and end strings are copied as is, with no check, and may
                            ' be empty.
                            HashiraData.HSR_AddHashiraString.P_TB_K_AddHashiraStart = lineSp(4)
                            HashiraData.HSR_AddHashiraString.P_TB_K_AddHashiraEnd = lineSp(5)

                            HashiraData.HSR_AddHashiraString.P_TB_G_AddHashiraStart = lineSp(6)
                            HashiraData.HSR_AddHashiraString.P_TB_G_AddHashiraEnd = lineSp(7)
                    End Select
                End If
            End While

            sr.Close()

            '偶数ページの条件指定がなかった時の設定
            If havedata(16) = False Then
                            ' Without an H16 line, the HSR_GusuPara condition fields take the
                            ' HSR_KisuPara values read from H5, so both sides search the same way.
                            HashiraData.HSR_GusuPara.P_Cmb_AbstRow = HashiraData.HSR_KisuPara.P_Cmb_AbstRow
                            HashiraData.HSR_GusuPara.P_TB_Condition = HashiraData.HSR_KisuPara.P_TB_Condition
                            HashiraData.HSR_GusuPara.P_TB_Before = HashiraData.HSR_KisuPara.P_TB_Before
                            HashiraData.HSR_GusuPara.P_TB_After = HashiraData.HSR_KisuPara.P_TB_After
                            HashiraData.HSR_GusuPara.P_Cmb_Range = HashiraData.HSR_KisuPara.P_Cmb_Range
                            HashiraData.HSR_GusuPara.P_TB_Count = HashiraData.HSR_KisuPara.P_TB_Count
            End If

            '偶数ページの条件指定がなかった時の設定
            If havedata(17) = False Then
                ' Without H17, all HSR_GusuPara radio and check flags, and its use flag, mirror
                ' HSR_KisuPara. H19, if present, still governs the use flag, because the copy
                ' below only runs when H19 is absent.
                HashiraData.HSR_GusuPara.P_RBtn_AbstAll = HashiraData.HSR_KisuPara.P_RBtn_AbstAll
                HashiraData.HSR_GusuPara.P_CB_AbstAll = HashiraData.HSR_KisuPara.P_CB_AbstAll
                HashiraData.HSR_GusuPara.P_RBtn_AbstSE = HashiraData.HSR_KisuPara.P_RBtn_AbstSE
                HashiraData.HSR_GusuPara.P_CB_AbstSE = HashiraData.HSR_KisuPara.P_CB_AbstSE
                HashiraData.HSR_GusuPara.P_RBtn_AbstS = HashiraData.HSR_KisuPara.P_RBtn_AbstS
                HashiraData.HSR_GusuPara.P_RBtn_AbstE = HashiraData.HSR_KisuPara.P_RBtn_AbstE
                HashiraData.HSR_GusuPara.P_CB_UseHashira = HashiraData.HSR_KisuPara.P_CB_UseHashira

            End If

            '偶数柱と柱の間の文字列
            If havedata(18) = False Then
                ' Without H18, the HSR_GusuPara between-string copies the one read from H9.
                HashiraData.HSR_GusuPara.P_TB_BetweenHashira = HashiraData.HSR_KisuPara.P_TB_BetweenHashira
            End If

            '偶数柱を設定するか
            If havedata(19) = False Then
                ' Without H19, HSR_GusuPara's use flag copies HSR_KisuPara's. This runs after the
                ' H17 fallback, so it agrees with it.
                HashiraData.HSR_GusuPara.P_CB_UseHashira = HashiraData.HSR_KisuPara.P_CB_UseHashira
            End If

            ' For files lacking all of H15 to H19, HSR_KiGuSamePage is inferred. It becomes True
            ' only when all pages are selected, both HSR_KisuPara add strings are non-empty, and
            ' they equal the HSR_GusuPara strings from H8. The comparison on the next line
            ' evaluates as (Before = Before) = True, which is the same as comparing the two
            ' strings.
            If havedata(15) = False And havedata(16) = False And havedata(17) = False And havedata(18) = False And havedata(19) = False Then
                If HashiraData.HSR_AllPage = True Then
                    If HashiraData.HSR_KisuPara.P_TB_AddBefore <> "" And HashiraData.HSR_KisuPara.P_TB_AddAfter <> "" Then
                        If HashiraData.HSR_KisuPara.P_TB_AddBefore = HashiraData.HSR_GusuPara.P_TB_AddBefore = True Then
                            If HashiraData.HSR_KisuPara.P_TB_AddAfter = HashiraData.HSR_GusuPara.P_TB_AddAfter Then
                                HashiraData.HSR_KiGuSamePage = True
                            End If
                        End If
                    End If
                End If
            End If

            ' Without H20, HSR_KankyoTable_HashiraNomi defaults to False and
            ' HSR_KankyoTable_KisuPageSaki to True.
            If havedata(20) = False Then
                HashiraData.HSR_KankyoTable_HashiraNomi = False
                HashiraData.HSR_KankyoTable_KisuPageSaki = True
            End If


            ' The all-page and odd-page modes both take the HSR_KisuPara table, and even-page
            ' takes the HSR_GusuPara one. If no page flag is set, HSR_AllTableName keeps its
            ' earlier value.
            If HashiraData.HSR_AllPage = True Then
                HashiraData.HSR_AllTableName = HashiraData.HSR_KisuPara.P_TB_UseTable
            ElseIf HashiraData.HSR_OddPage = True Then
                HashiraData.HSR_AllTableName = HashiraData.HSR_KisuPara.P_TB_UseTable
            ElseIf HashiraData.HSR_EvenPage Then
                HashiraData.HSR_AllTableName = HashiraData.HSR_GusuPara.P_TB_UseTable
            End If

        Catch ex As System.Exception
            'ファイルオープンに失敗した時
            If Not sr Is Nothing Then sr.Close()
            ' Any failure after the clear returns False with HashiraData partly loaded, so callers
            ' should not use it as a valid state.
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Writes HashiraData as tagged lines H0 to H26 in ascending order. That order matters:
    ''' F_BatSavePara needs H3 before H10, and the older H10 layout in F_HsrLoadPara3 needs H4
    ''' first. When flg is 0 the real input and output paths are written. Any other value writes
    ''' g_TempInFile and g_TempOutFile and enables extra derivation for H26. Because HashiraData is
    ''' ByRef, the defaults and copies made here persist in the caller's data. Returns False on any
    ''' exception.
    ''' </summary>
    Public Function F_HsrSavePara3(ByVal filename As String, ByVal flg As Short, ByRef HashiraData As T_PARAData) As Boolean
        Dim stm As StreamWriter
        Try
            ' The version is stored in a global and written on H0. The version format leaves out
            ' the dot before Build, so it matches the string that F_GetHSRFileVersion compares
            ' against.
            g_HSRSaveVersion = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & My.Application.Info.Version.Build

            'StreamWriterオブジェクトを作成する
            stm = New StreamWriter(filename, False, System.Text.Encoding.Default)

            ' The loader ignores this line in its Select. Only F_GetHSRFileVersion reads the third
            ' field.
            stm.WriteLine("H0" & gc_Tab & "柱抽出ユーティリティ Version" & gc_Tab & g_HSRSaveVersion)

            If HashiraData.HSR_DelPage = False Then
                stm.WriteLine("H1" & gc_Tab & "MCB2" & gc_Tab & "0")
            Else
                stm.WriteLine("H1" & gc_Tab & "MCB2" & gc_Tab & "1")
            End If

            If flg = 0 Then
                stm.WriteLine("H2" & gc_Tab & HashiraData.HSR_InFile)
            Else
                stm.WriteLine("H2" & gc_Tab & g_TempInFile)
            End If
            If flg = 0 Then
                stm.WriteLine("H3" & gc_Tab & HashiraData.HSR_OutFile)
            Else
                stm.WriteLine("H3" & gc_Tab & g_TempOutFile)
            End If
            ' Precedence is even, then odd, then all. If several flags are set, the even flag
            ' wins, and the loader then sets only that one.
            If HashiraData.HSR_EvenPage = True Then
                stm.WriteLine("H4" & gc_Tab & "偶")
            ElseIf HashiraData.HSR_OddPage = True Then
                stm.WriteLine("H4" & gc_Tab & "奇")
            Else
                stm.WriteLine("H4" & gc_Tab & "全")
            End If

            ' Blank boundary strings are replaced with ^ and $ before writing. The replacements
            ' are also written back into the caller's HSR_KisuPara. H16 does the same for
            ' HSR_GusuPara.
            If HashiraData.HSR_KisuPara.P_TB_Before = "" Then
                HashiraData.HSR_KisuPara.P_TB_Before = "^"
            End If
            If HashiraData.HSR_KisuPara.P_TB_After = "" Then
                HashiraData.HSR_KisuPara.P_TB_After = "$"
            End If
            stm.WriteLine("H5" & gc_Tab & HashiraData.HSR_KisuPara.P_Cmb_AbstRow & gc_Tab & HashiraData.HSR_KisuPara.P_TB_Condition & gc_Tab & HashiraData.HSR_KisuPara.P_TB_Before & gc_Tab & HashiraData.HSR_KisuPara.P_TB_After & gc_Tab & HashiraData.HSR_KisuPara.P_Cmb_Range & gc_Tab & HashiraData.HSR_KisuPara.P_TB_Count)

            ' Checked in the order all, start-and-end, start, end. If no radio flag is set, no H6
            ' line is written, and on reload the H17 fallback can only copy whatever the flags
            ' were cleared to.
            If HashiraData.HSR_KisuPara.P_RBtn_AbstAll = True Then
                If HashiraData.HSR_KisuPara.P_CB_AbstAll = False Then
                    stm.WriteLine("H6" & gc_Tab & "全同")
                Else
                    stm.WriteLine("H6" & gc_Tab & "全逆")
                End If
            ElseIf HashiraData.HSR_KisuPara.P_RBtn_AbstSE = True Then
                If HashiraData.HSR_KisuPara.P_CB_AbstSE = False Then
                    stm.WriteLine("H6" & gc_Tab & "始終同")
                Else
                    stm.WriteLine("H6" & gc_Tab & "始終逆")
                End If
            ElseIf HashiraData.HSR_KisuPara.P_RBtn_AbstS = True Then
                stm.WriteLine("H6" & gc_Tab & "最初")
            ElseIf HashiraData.HSR_KisuPara.P_RBtn_AbstE = True Then
                stm.WriteLine("H6" & gc_Tab & "最後")
            End If
            stm.WriteLine("H7" & gc_Tab & HashiraData.HSR_KisuPara.P_TB_AddBefore & gc_Tab & HashiraData.HSR_KisuPara.P_TB_AddAfter)
            stm.WriteLine("H8" & gc_Tab & HashiraData.HSR_GusuPara.P_TB_AddBefore & gc_Tab & HashiraData.HSR_GusuPara.P_TB_AddAfter)
            stm.WriteLine("H9" & gc_Tab & HashiraData.HSR_KisuPara.P_TB_BetweenHashira)
            If HashiraData.HSR_TableCheck = True Then
                ' Boolean values concatenate as True or False. The loader lowercases them and
                ' compares with true, so case does not matter on reload.
                stm.WriteLine("H10" & gc_Tab & "1" & gc_Tab & HashiraData.HSR_KisuPara.P_TB_UseTable & gc_Tab & HashiraData.HSR_GusuPara.P_TB_UseTable & gc_Tab & HashiraData.HSR_KiGuSameTable)
            Else
                stm.WriteLine("H10" & gc_Tab & "0" & gc_Tab & HashiraData.HSR_KisuPara.P_TB_UseTable & gc_Tab & HashiraData.HSR_GusuPara.P_TB_UseTable & gc_Tab & HashiraData.HSR_KiGuSameTable)
            End If

            If HashiraData.HSR_KisuPara.P_CB_UseHashira = True Then
                stm.WriteLine("H11" & gc_Tab & "1")
            Else
                stm.WriteLine("H11" & gc_Tab & "0")
            End If
            ' Written via ToString as True or False. H13 and H15 are read back with CBool, which
            ' parses this form.
            stm.WriteLine("H12" & gc_Tab & HashiraData.HSR_MihirakiPage.ToString)
            stm.WriteLine("H13" & gc_Tab & HashiraData.HSR_KaishiTanPage.ToString)

            stm.WriteLine("H14" & gc_Tab & HashiraData.HSR_KaishiNombre)
            stm.WriteLine("H15" & gc_Tab & HashiraData.HSR_KiGuSamePage.ToString)


            If HashiraData.HSR_GusuPara.P_TB_Before = "" Then
                HashiraData.HSR_GusuPara.P_TB_Before = "^"
            End If
            If HashiraData.HSR_GusuPara.P_TB_After = "" Then
                HashiraData.HSR_GusuPara.P_TB_After = "$"
            End If
            stm.WriteLine("H16" & gc_Tab & HashiraData.HSR_GusuPara.P_Cmb_AbstRow & gc_Tab & HashiraData.HSR_GusuPara.P_TB_Condition & gc_Tab & HashiraData.HSR_GusuPara.P_TB_Before & gc_Tab & HashiraData.HSR_GusuPara.P_TB_After & gc_Tab & HashiraData.HSR_GusuPara.P_Cmb_Range & gc_Tab & HashiraData.HSR_GusuPara.P_TB_Count)
            If HashiraData.HSR_GusuPara.P_RBtn_AbstAll = True Then
                If HashiraData.HSR_GusuPara.P_CB_AbstAll = False Then
                    stm.WriteLine("H17" & gc_Tab & "全同")
                Else
                    stm.WriteLine("H17" & gc_Tab & "全逆")
                End If
            ElseIf HashiraData.HSR_GusuPara.P_RBtn_AbstSE = True Then
                If HashiraData.HSR_GusuPara.P_CB_AbstSE = False Then
                    stm.WriteLine("H17" & gc_Tab & "始終同")
                Else
                    stm.WriteLine("H17" & gc_Tab & "始終逆")
                End If
            ElseIf HashiraData.HSR_GusuPara.P_RBtn_AbstS = True Then
                stm.WriteLine("H17" & gc_Tab & "最初")
            ElseIf HashiraData.HSR_GusuPara.P_RBtn_AbstE = True Then
                stm.WriteLine("H17" & gc_Tab & "最後")
            End If
            stm.WriteLine("H18" & gc_Tab & HashiraData.HSR_GusuPara.P_TB_BetweenHashira)

            If HashiraData.HSR_GusuPara.P_CB_UseHashira = True Then
                stm.WriteLine("H19" & gc_Tab & "1")
            Else
                stm.WriteLine("H19" & gc_Tab & "0")
            End If

            ' The second field is always written as True, regardless of
            ' HSR_KankyoTable_KisuPageSaki.
            stm.WriteLine("H20" & gc_Tab & HashiraData.HSR_KankyoTable_HashiraNomi & gc_Tab & "True")

            stm.WriteLine("H21" & gc_Tab & HashiraData.HSR_KisuPara.P_RBtn_UseHashira & gc_Tab & HashiraData.HSR_KisuPara.P_TB_UseHashiraNini & gc_Tab & HashiraData.HSR_KisuPara.P_CB_NiniSet_Jyoken & gc_Tab & HashiraData.HSR_KisuPara.P_TB_NiniSet_JyokenPage)

            stm.WriteLine("H22" & gc_Tab & HashiraData.HSR_GusuPara.P_RBtn_UseHashira & gc_Tab & HashiraData.HSR_GusuPara.P_TB_UseHashiraNini & gc_Tab & HashiraData.HSR_GusuPara.P_CB_NiniSet_Jyoken & gc_Tab & HashiraData.HSR_GusuPara.P_TB_NiniSet_JyokenPage)

            stm.WriteLine("H23" & gc_Tab & HashiraData.HSR_BefTableValue.P_CB_BeforeReplace)

            ' When the second marker set is meant to match the first, set 1 is copied over set 2
            ' before writing. The copy also changes the caller's data.
            If HashiraData.HSR_BefTableValue.P_CB_BeforeReplace = True And HashiraData.HSR_BefTableValue.P_CB_BefRepBetweenDelete = True And HashiraData.HSR_BefTableValue.P_CB_BefRepSameKIGU = True Then
                HashiraData.HSR_BefTableValue.P_TB_BefRepStartChara2 = HashiraData.HSR_BefTableValue.P_TB_BefRepStartChara1
                HashiraData.HSR_BefTableValue.P_TB_BefRepEndChara2 = HashiraData.HSR_BefTableValue.P_TB_BefRepEndChara1

            End If

            stm.WriteLine("H24" & gc_Tab & HashiraData.HSR_BefTableValue.P_CB_BefRepBetweenDelete & gc_Tab & HashiraData.HSR_BefTableValue.P_TB_BefRepStartChara1 & gc_Tab & HashiraData.HSR_BefTableValue.P_TB_BefRepEndChara1 & gc_Tab & HashiraData.HSR_BefTableValue.P_TB_BefRepStartChara2 & gc_Tab & HashiraData.HSR_BefTableValue.P_TB_BefRepEndChara2 & gc_Tab & HashiraData.HSR_BefTableValue.P_CB_BefRepSameKIGU)
            stm.WriteLine("H25" & gc_Tab & HashiraData.HSR_BefTableValue.P_CB_BefRepUseTable & gc_Tab & HashiraData.HSR_BefTableValue.P_TB_BefRepUseTableName)

            ' A save with flg 0, or with the add-string feature off, writes H26 unchanged. Only a
            ' save with a non-zero flg and the feature on goes through the derivation below.
            If flg = 0 Or HashiraData.HSR_AddHashiraString.P_CB_AddHashiraString = False Then
                stm.WriteLine("H26" & gc_Tab & HashiraData.HSR_AddHashiraString.P_CB_AddHashiraString & gc_Tab & HashiraData.HSR_AddHashiraString.P_CB_AddHashiraBeforeSet & gc_Tab & HashiraData.HSR_AddHashiraString.P_CB_AddHashiraSameKIGU & gc_Tab & HashiraData.HSR_AddHashiraString.P_TB_K_AddHashiraStart & gc_Tab & HashiraData.HSR_AddHashiraString.P_TB_K_AddHashiraEnd & gc_Tab & HashiraData.HSR_AddHashiraString.P_TB_G_AddHashiraStart & gc_Tab & HashiraData.HSR_AddHashiraString.P_TB_G_AddHashiraEnd)
            Else
                ' With pre-replacement, between-delete and BeforeSet all on, the K markers come
                ' from set 1. The G markers come from set 1 when both sides share settings, and
                ' from set 2 otherwise.
                If HashiraData.HSR_BefTableValue.P_CB_BeforeReplace = True And HashiraData.HSR_BefTableValue.P_CB_BefRepBetweenDelete = True And HashiraData.HSR_AddHashiraString.P_CB_AddHashiraBeforeSet = True Then
                    HashiraData.HSR_AddHashiraString.P_TB_K_AddHashiraStart = HashiraData.HSR_BefTableValue.P_TB_BefRepStartChara1
                    HashiraData.HSR_AddHashiraString.P_TB_K_AddHashiraEnd = HashiraData.HSR_BefTableValue.P_TB_BefRepEndChara1
                    If HashiraData.HSR_BefTableValue.P_CB_BefRepSameKIGU = True Then
                        HashiraData.HSR_AddHashiraString.P_TB_G_AddHashiraStart = HashiraData.HSR_BefTableValue.P_TB_BefRepStartChara1
                        HashiraData.HSR_AddHashiraString.P_TB_G_AddHashiraEnd = HashiraData.HSR_BefTableValue.P_TB_BefRepEndChara1
                    Else
                        HashiraData.HSR_AddHashiraString.P_TB_G_AddHashiraStart = HashiraData.HSR_BefTableValue.P_TB_BefRepStartChara2
                        HashiraData.HSR_AddHashiraString.P_TB_G_AddHashiraEnd = HashiraData.HSR_BefTableValue.P_TB_BefRepEndChara2

                    End If
                Else
                    ' Otherwise, the K markers are copied to G only when all pages are selected
                    ' and the same-setting flag is on. The values are left as typed in all other
                    ' cases.
                    If HashiraData.HSR_AllPage = True And HashiraData.HSR_AddHashiraString.P_CB_AddHashiraSameKIGU = True Then
                        HashiraData.HSR_AddHashiraString.P_TB_G_AddHashiraStart = HashiraData.HSR_AddHashiraString.P_TB_K_AddHashiraStart
                        HashiraData.HSR_AddHashiraString.P_TB_G_AddHashiraEnd = HashiraData.HSR_AddHashiraString.P_TB_K_AddHashiraEnd
                    End If
                End If

                stm.WriteLine("H26" & gc_Tab & HashiraData.HSR_AddHashiraString.P_CB_AddHashiraString & gc_Tab & HashiraData.HSR_AddHashiraString.P_CB_AddHashiraBeforeSet & gc_Tab & HashiraData.HSR_AddHashiraString.P_CB_AddHashiraSameKIGU & gc_Tab & HashiraData.HSR_AddHashiraString.P_TB_K_AddHashiraStart & gc_Tab & HashiraData.HSR_AddHashiraString.P_TB_K_AddHashiraEnd & gc_Tab & HashiraData.HSR_AddHashiraString.P_TB_G_AddHashiraStart & gc_Tab & HashiraData.HSR_AddHashiraString.P_TB_G_AddHashiraEnd)


            End If

            stm.Close()

            Return True

        Catch ex As System.Exception

            ' The writer is not closed on this path, and partially written content may remain in
            ' the file.
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Reports a settings file's version through HSRVersion and sets MessageView False only when
    ''' the file matches the running application exactly. Returns False if the file is missing or a
    ''' line cannot be parsed. In either case HSRVersion may still hold 0.00 or a value read before
    ''' the failure.
    ''' </summary>
    Public Function F_GetHSRFileVersion(ByVal HSRFile As String, ByRef HSRVersion As String, ByRef MessageView As Boolean) As Boolean
        Dim sr As StreamReader
        Dim HSRLine As String
        Dim HSRSplit() As String '設定ファイルの項目分割用
        Dim HSRMax As Integer

        ' These defaults are set before the existence check, so a missing file still reports 0.00
        ' and True.
        MessageView = True
        HSRVersion = "0.00"
        '存在チェック
        If F_ExistFile(HSRFile, True) = False Then
            Return False
        End If

        HSRLine = ""
        HSRMax = 0
        Dim SettingType As String
        SettingType = ""

        ' Opened outside the Try, so an open failure after a passed existence check throws to the
        ' caller instead of returning False. Finally closes the reader on every path once inside
        ' the Try, including the Return False in Catch.
        sr = New StreamReader(HSRFile, System.Text.Encoding.Default)
        Try

            'ファイル読み込み
            While (True)
                HSRLine = sr.ReadLine()
                If HSRLine Is Nothing Then
                    Exit While
                End If

                If HSRLine <> "" Then
                    HSRSplit = Split(HSRLine, gc_Tab) '設定ファイルの項目分割を行う

                    ' Only an H0 line with at least three fields sets the version. If several
                    ' appear, the last one wins.
                    If HSRSplit(0) = "H0" And UBound(HSRSplit) >= 2 Then
                        HSRVersion = HSRSplit(2)
                    End If

                    SettingType = HSRSplit(0)

                    ' Text after the leading H must convert with CInt. A line that starts with H
                    ' but has a non-numeric suffix throws, and the method returns False. Lines not
                    ' starting with H are skipped.
                    If Left(SettingType, 1) = "H" Then
                        SettingType = Mid(SettingType, 2)

                        If HSRMax < CInt(SettingType) Then
                            HSRMax = CInt(SettingType)
                        End If

                    End If

                End If

            End While

            '古いHSRファイルでＶＥＲの選択がないバージョン
            If HSRVersion = "0.00" Then
                ' Files without an H0 line get a version from their highest tag. Below 12 gives
                ' 3.11, which the H10 parse treats as the older single-table layout. 12 to 20
                ' gives 3.13, which is the newer layout. 21 or higher keeps 0.00, which CDbl reads
                ' as 0, so it is treated as older. For example, a file with H1 to H20 reports
                ' 3.13.
                If HSRMax < 12 Then
                    HSRVersion = "3.11"
                ElseIf HSRMax < 21 Then
                    HSRVersion = "3.13"
                End If
            End If

            ' A file from F_HsrSavePara3 has highest tag 26. MessageView clears only when the
            ' version string equals the running application's, built the same way, and
            ' g_SetteiNoMax equals the highest tag found.
            If HSRVersion = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & My.Application.Info.Version.Build And HSRMax = g_SetteiNoMax Then
                MessageView = False
            End If

        Catch ex As System.Exception
            'ファイルオープンに失敗した時
            Return False
        Finally
            'クローズ
            sr.Close()
        End Try
        Return True
    End Function

End Module
