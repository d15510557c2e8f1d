''' <summary>
''' Edits text files in stages. F_BerReplace can cut out spans between user-given start and end
''' strings, then run a user's conversion table as a generated Perl script, chaining temporary files
''' so each stage reads the previous stage's output. F_MakePerlFromTable, F_DeleteCharFromFile and
''' F_GetCPOSIString serve that path, and the deletion keeps any &lt;C POSI ...&gt; tags found
''' inside a removed span. F_KakoBeforeText and F_KakoAfterText form a pair: the first rewrites
''' quoted, comma-separated rows inside &lt;TableText name=...&gt; blocks into marker-tagged lines
''' and fills a list of marker-to-text pairs, and the second uses that list to put the rows back.
''' F_AddCPOSICharaAttribute hides other tags behind numbered placeholders and carries an open \_
''' keyword across &lt;C POSI tags, while F_RaedToEndFile, F_GetDayTime and F_CntStr are helpers.
''' </summary>
Module mdlBefReplace

    ''' <summary>
    ''' Runs up to two stages, each switched on by a checkbox field of BefTableValue: span deletion
    ''' with one or two start/end pairs, then table-driven replacement through Perl. Each stage
    ''' writes a temporary file, and whatever file DeleteEndFile names at the end is copied or
    ''' code-converted into OutFile. Returns False on invalid settings or a failed step; the
    ''' validation and copy failures put a Japanese message in ErrMessage, and exceptions end as
    ''' False with their message.
    ''' </summary>
    Public Function F_BerReplace(ByVal InFile As String _
                                 , ByVal OutFile As String _
                                 , ByVal BefTableValue As mdlHashira.T_BefReplace _
                                 , ByRef ErrMessage As String _
                                 ) As Boolean

        Dim perlEncode As Integer
        Dim TempFile As String
        Dim DeleteEndFile As String
        Try
            TempFile = ""
            ' Two temp names are reserved up front: TempFile receives the first pair's result and
            ' DeleteEndFile the second's, and either may later be pointed at its input instead
            ' when a pair is empty.
            mdlOptionCommon.F_GetTempFile(mdlOptionCommon.g_DefaultTempPath & "TempFile.txt", TempFile)
            DeleteEndFile = ""
            mdlOptionCommon.F_GetTempFile(mdlOptionCommon.g_DefaultTempPath & "TempFile.txt", DeleteEndFile)
            '開始文字列から終了文字列までの間を削除はチェックボックスがチェックされていれば
            If BefTableValue.P_CB_BefRepBetweenDelete = True Then
                '１組の開始文字列と終了文字列が、指定されていなければエラーメッセージを返し終了する
                If BefTableValue.P_TB_BefRepStartChara1 = "" And BefTableValue.P_TB_BefRepEndChara1 = "" And BefTableValue.P_TB_BefRepStartChara2 = "" And BefTableValue.P_TB_BefRepEndChara2 = "" Then
                    ErrMessage = "開始文字列と終了文字列が１組以上指定されていないため、実行できません。"
                    Return False
                End If
                ' And binds tighter than Or, so this tests for exactly one side of the pair being
                ' filled; e.g. start "[" with end "" fails here, while both empty passes and that
                ' pair is simply skipped.
                If BefTableValue.P_TB_BefRepStartChara1 = "" And BefTableValue.P_TB_BefRepEndChara1 <> "" Or BefTableValue.P_TB_BefRepStartChara1 <> "" And BefTableValue.P_TB_BefRepEndChara1 = "" Then
                    ErrMessage = "開始文字列と終了文字列の両方が指定されていないため、実行できません。"
                    Return False
                End If
                If BefTableValue.P_TB_BefRepStartChara2 = "" And BefTableValue.P_TB_BefRepEndChara2 <> "" Or BefTableValue.P_TB_BefRepStartChara2 <> "" And BefTableValue.P_TB_BefRepEndChara2 = "" Then
                    ErrMessage = "開始文字列と終了文字列の両方が指定されていないため、実行できません。"
                    Return False
                End If
                '開始文字列１と終了文字列１の組みが指定されていれば削除を行う
                If BefTableValue.P_TB_BefRepStartChara1 <> "" And BefTableValue.P_TB_BefRepEndChara1 <> "" Then
                    ' Pair 1 reads InFile; when it is skipped, TempFile is pointed at InFile so
                    ' pair 2 still reads the right input.
                    If F_DeleteCharFromFile(InFile, TempFile, BefTableValue.P_TB_BefRepStartChara1, BefTableValue.P_TB_BefRepEndChara1) = False Then
                        Return False
                    End If
                Else
                    '指定されていなければTempFileをそのまま入力ファイル名にする
                    TempFile = InFile
                End If
                '開始文字列２と終了文字列２の組みが指定されていれば削除を行う
                If BefTableValue.P_TB_BefRepStartChara2 <> "" And BefTableValue.P_TB_BefRepEndChara2 <> "" Then
                    ' Pair 2 reads whatever pair 1 left in TempFile; if skipped, DeleteEndFile
                    ' becomes TempFile so the later stages find the deletion result under
                    ' DeleteEndFile either way.
                    If F_DeleteCharFromFile(TempFile, DeleteEndFile, BefTableValue.P_TB_BefRepStartChara2, BefTableValue.P_TB_BefRepEndChara2) = False Then
                        Return False
                    End If
                Else
                    '指定されていなければDeleteEndFileをTempFileにする
                    DeleteEndFile = TempFile
                End If
            End If

            '変換テーブルのチェックボックスがNならここはスキップする
            If BefTableValue.P_CB_BefRepUseTable = True Then

                '開始文字列と終了文字列で削除していれば、その結果ファイルを入力ファイルとする
                If BefTableValue.P_CB_BefRepBetweenDelete = True Then
                    ';入力ファイル名をDeleteEndFileにし、DeleteEndFileは次の何かにつかうので新規テンプファイル名を作る
                    InFile = DeleteEndFile
                    ' The Perl stage writes to DeleteEndFile, so after taking the deletion result
                    ' as input a fresh name is needed; otherwise the script would open its output
                    ' over its own input and truncate it before reading.
                    mdlOptionCommon.F_GetTempFile(mdlOptionCommon.g_DefaultTempPath & "TempFile.txt", DeleteEndFile)
                End If
                '変換テーブルが指定されていなければエラーメッセージを返し終了する
                If BefTableValue.P_TB_BefRepUseTableName = "" Then
                    ErrMessage = "変換テーブルが指定されていないため、実行できません。"
                    Return False
                End If
                '変換テーブルが存在しなければエラーメッセージを返し終了する
                If mdlOptionCommon.F_ExistFile(BefTableValue.P_TB_BefRepUseTableName, True) = False Then
                    ErrMessage = "変換テーブルが存在しないため、実行できません。"
                    Return False
                End If

                'エラーチェック
                Dim TableCheckFile As String
                TableCheckFile = ""
                mdlOptionCommon.F_GetTempFile(mdlOptionCommon.g_DefaultTempPath & "TempTableCheck.txt", TableCheckFile)
                ' A result above zero is treated as the table having errors, which stops the run
                ' before a Perl script is built from it.
                If mdlOptionCommon.F_CheckTable3(TableCheckFile, BefTableValue.P_TB_BefRepUseTableName, mdlOptionCommon.g_DefaultTempPath, True) > 0 Then
                    ErrMessage = "変換テーブルにエラーがあるため、実行できません。"
                    Return False
                End If

                '変換テーブルから置換用Perlを生成
                Dim PerlFile As String
                PerlFile = ""
                mdlOptionCommon.F_GetTempFile(mdlOptionCommon.g_DefaultTempPath & "TempFile.pl", PerlFile)
                ' The temp name is forced to a .pl extension before the script is written to it.
                mdlOptionCommon.F_ChangeExtension(PerlFile, "pl", PerlFile)
                ' The script reads InFile (the deletion result when that stage ran) and writes
                ' DeleteEndFile, which the existence check and the final copy then use.
                If F_MakePerlFromTable(InFile, DeleteEndFile, PerlFile, BefTableValue.P_TB_BefRepUseTableName) = False Then
                    ErrMessage = "変換テーブルからの実行ファイル生成でエラーとなりました。"
                    Return False
                End If
                'Perl実行
                If mdlOptionCommon.F_ExecutePerl(mdlHashira.g_PerlPath, PerlFile, "", ErrMessage) = False Then
                    Return False
                End If
                ' The generated script opens its files without checking the result, so Perl can
                ' finish without producing output; the file's existence is therefore checked
                ' separately.
                If mdlOptionCommon.F_ExistFile(DeleteEndFile, True) = False Then
                    ErrMessage = "出力ファイルは作成されませんでした。"
                    Return False
                End If
            End If
            ' The encoding number is read from InFile, which is the deletion result only when both
            ' stages ran; value 2 means DeleteEndFile is copied as is, any other value sends it
            ' through F_CodeConvert with code 1.
            mdlOptionCommon.F_GetFileEncodeNo(InFile, perlEncode, ErrMessage)
            If perlEncode = 2 Then
                If mdlOptionCommon.F_CopyFile(DeleteEndFile, OutFile, True) = False Then
                    ErrMessage = "変換後のファイルコピーでエラーとなりました。"
                    Return False
                End If
            Else
                If mdlOptionCommon.F_CodeConvert(DeleteEndFile, OutFile, 1, True, ErrMessage) = False Then
                    ErrMessage = "変換後のコード変換でエラーとなりました。"
                    Return False
                End If
            End If
            Return True
        Catch ex As Exception
            ErrMessage = ex.Message
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Builds a Perl script that reads InFile line by line, applies every usable table row as an
    ''' s///g substitution in table order, and prints each line to OutFile. Table rows are used as
    ''' Perl regex source and replacement text with only a few rewrites, so regex characters in the
    ''' table keep their Perl meaning. Returns False on any exception, e.g. an unreadable table.
    ''' </summary>
    Public Function F_MakePerlFromTable(ByVal InFile As String _
                                         , ByVal OutFile As String _
                                         , ByVal PerlFile As String _
                                         , ByVal TableFile As String _
                                         ) As Boolean
        Dim arrstr() As String
        Dim singleLine As String
        Dim regexObj1 As Object
        Dim patrn1 As String
        Dim patrn2 As String

        Try
            regexObj1 = CreateObject("VBScript.RegExp")
            patrn1 = "([^\\]*)\\[uU]([0-9a-fA-F])"
            patrn2 = "([^\\]*)\\_([a-zA-Z])"
            'Perlファイル生成
            '先頭用固定読み込み
            Dim sw As System.IO.StreamWriter = New System.IO.StreamWriter(PerlFile, False, System.Text.Encoding.Default)
            ' $\ sets Perl's output record separator and $, its list separator; the printf at the
            ' end does not use $\, so each line is written with only the newline it already
            ' carries.
            sw.WriteLine("$\ = ""\n"";")
            sw.WriteLine("$, = ',';")
            ' Paths go inside single-quoted Perl strings, so backslashes are doubled first and
            ' single quotes escaped second; the reverse order would double the backslash added in
            ' front of a quote.
            sw.WriteLine("open(OUTFILE, '>'.'" & Replace(Replace(OutFile, "\", "\\"), "'", "\'") & "');")
            sw.WriteLine("open(INFILE, '" & Replace(Replace(InFile, "\", "\\"), "'", "\'") & "');")
            sw.WriteLine("while ($str=<INFILE>) {")
            'テーブルからの読み込み
            Dim sr As New System.IO.StreamReader(TableFile, System.Text.Encoding.Default)
            singleLine = sr.ReadLine()
            Do Until singleLine Is Nothing
                ' Rows starting with # or empty are skipped, as are rows with neither a tab nor a
                ' full-width slash; a tab takes priority, so a row with both is split only on
                ' tabs, and fields after the second are ignored.
                If Microsoft.VisualBasic.Left(singleLine, 1) <> "#" And singleLine <> "" Then
                    If InStr(singleLine, vbTab) > 0 Or InStr(singleLine, "／") > 0 Then
                        If InStr(singleLine, vbTab) > 0 Then
                            arrstr = Split(singleLine, vbTab)
                        Else
                            arrstr = Split(singleLine, "／")
                        End If
                        ' The 【改行】 token in either field becomes Perl's \n, which also decides the
                        ' branch below.
                        arrstr(0) = Replace(arrstr(0), "【改行】", "\n")
                        arrstr(1) = Replace(arrstr(1), "【改行】", "\n")
                        'u処理
                        With regexObj1
                            .Global = True
                            .Pattern = patrn1
                            arrstr(0) = .Replace(arrstr(0), "$1\\u$2")
                            arrstr(1) = .Replace(arrstr(1), "$1\\u$2")
                            .Pattern = patrn2
                            arrstr(0) = .Replace(arrstr(0), "$1\\_$2")
                            arrstr(1) = .Replace(arrstr(1), "$1\\_$2")
                        End With

                        ' A search field containing \n is applied to the raw line including its
                        ' newline. Otherwise the generated code chomps the newline, substitutes
                        ' and appends it again, so a pattern such as \s+ cannot consume the line
                        ' end; the else branch covers a final line that has no newline.
                        If InStr(arrstr(0), "\n") > 0 Then
                            sw.WriteLine("$str =~ s/" & arrstr(0) & "/" & arrstr(1) & "/g;")
                        Else
                            sw.WriteLine("if($str =~ /\n/){")
                            sw.WriteLine(vbTab & "chomp $str;")
                            sw.WriteLine(vbTab & "$str =~ s/" & arrstr(0) & "/" & arrstr(1) & "/g;")
                            sw.WriteLine(vbTab & "$str = ""$str\n"";")
                            sw.WriteLine("}")
                            sw.WriteLine("else{")
                            sw.WriteLine(vbTab & "$str =~ s/" & arrstr(0) & "/" & arrstr(1) & "/g;")
                            sw.WriteLine("}")
                        End If
                    End If
                End If
                singleLine = sr.ReadLine()
            Loop
            sr.Close()
            '終端用固定
            sw.WriteLine("printf OUTFILE ""%s"", $str;")
            sw.WriteLine("}")
            sw.WriteLine("close(INFILE);")
            sw.WriteLine("close(OUTFILE);")
            sw.Close()
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Removes, line by line, each span from a StartChara to the next EndChara including both
    ''' marks, keeping only any &lt;C POSI ...&gt; tags found in the removed text. Spans do not
    ''' cross line ends, and a StartChara with no EndChara after it on the same line is left as is.
    ''' CRLF and bare LF endings are both written back as they were. Returns False if InFile is
    ''' missing or any read or write fails.
    ''' </summary>
    Public Function F_DeleteCharFromFile(ByVal InFile As String _
                                     , ByVal OutFile As String _
                                     , ByVal StartChara As String _
                                     , ByVal EndChara As String _
                                     ) As Boolean


        Dim arrMsg As New ArrayList
        Dim cntGyou As Long

        '入力ファイルの存在チェック
        If mdlOptionCommon.F_ExistFile(InFile, True) = False Then
            Return False
        End If

        Dim str As String
        Dim strs() As String

        Dim strs2() As String

        Dim tmp() As String

        Dim tmpStr As String = ""

        Dim StrData As String = ""
        Dim sw As System.IO.StreamWriter
        Dim sr As System.IO.StreamReader
        Try
            sw = New System.IO.StreamWriter(OutFile, False, System.Text.Encoding.Default)
            sr = New System.IO.StreamReader(InFile, System.Text.Encoding.Default)
            Try
                Dim pos_i As Integer
                StrData = ""
                StrData = sr.ReadToEnd()
                ' CRLF is folded into a line marker first; each remaining bare LF then gets its
                ' own marker plus the line marker, so both kinds split lines and the LF can be
                ' restored after joining.
                StrData = Replace(StrData, vbCrLf, "<C Hashira_vbCrLf>")
                StrData = Replace(StrData, vbLf, "<C Hashira_vbLF>" & "<C Hashira_vbCrLf>")
                strs = Split(StrData, "<C Hashira_vbCrLf>")
                For cntGyou = 0 To UBound(strs)
                    str = strs(cntGyou)
                    ' Segment 0 precedes any StartChara, so the loop starts at 1; each later
                    ' segment begins right after a StartChara.
                    strs2 = Split(str, StartChara)
                    For pos_i = 1 To UBound(strs2)
                        ' With one mark for both ends, the text after a last mark with no partner stays.
                        If StartChara = EndChara And pos_i < UBound(strs2) Then
                            tmpStr = ""
                            If F_GetCPOSIString(strs2(pos_i), tmpStr) = False Then
                                tmpStr = ""
                            End If
                            If tmpStr <> "" Then
                                strs2(pos_i) = "【SOLDETRO_DELETEs】" & tmpStr & "【SOLDETRO_DELETEe】"
                            Else
                                strs2(pos_i) = "【SOLDETRO_DELETE】"
                            End If
                            ' The segment after this one follows the closing mark, so it is
                            ' skipped; e.g. "a*b*c*d" with * for both marks yields "ac*d".
                            pos_i = pos_i + 1
                        Else
                            ' Only the text before the first EndChara is replaced; e.g. "ab[x<C
                            ' POSI 1>y]cd" with [ and ] yields "ab<C POSI 1>cd", while with no tag
                            ' inside the plain placeholder makes the whole "[xy]" vanish.
                            If InStr(strs2(pos_i), EndChara) > 0 Then
                                tmp = Split(strs2(pos_i), EndChara)
                                tmpStr = ""
                                If F_GetCPOSIString(tmp(0), tmpStr) = False Then
                                    tmpStr = ""
                                End If
                                If tmpStr <> "" Then
                                    tmp(0) = "【SOLDETRO_DELETEs】" & tmpStr & "【SOLDETRO_DELETEe】"
                                Else
                                    tmp(0) = "【SOLDETRO_DELETE】"
                                End If
                                strs2(pos_i) = Join(tmp, EndChara)
                            End If
                        End If
                    Next
                    str = Join(strs2, StartChara)
                    ' The plain placeholder is removed together with both marks; the s/e pair
                    ' strips the marks but leaves the tags that sit between them.
                    str = Replace(str, StartChara & "【SOLDETRO_DELETE】" & EndChara, "")
                    str = Replace(str, StartChara & "【SOLDETRO_DELETEs】", "")
                    str = Replace(str, "【SOLDETRO_DELETEe】" & EndChara, "")
                    strs(cntGyou) = str
                Next
                StrData = Join(strs, vbCrLf)
                ' Joining with CRLF rebuilds every line end, and lines that ended with a bare LF
                ' have that CRLF turned back into LF, so the original mix of endings is written;
                ' e.g. "a\nb" comes back as "a\nb".
                StrData = Replace(StrData, "<C Hashira_vbLF>" & vbCrLf, vbLf)
                sw.Write(StrData)
            Catch ex As Exception
                Return False
            Finally
                sr.Close()
                sw.Close()
            End Try
        Catch ex As Exception
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Collects every "&lt;C POSI ...&gt;" tag of MotoString, in order, into CPOSIString; e.g.
    ''' "x&lt;C POSI a\&gt;b&gt;y&lt;C POSI c&gt;" gives "&lt;C POSI a\&gt;b&gt;&lt;C POSI c&gt;".
    ''' Empty input or input with no tag gives "". Every path returns True.
    ''' </summary>
    Public Function F_GetCPOSIString(ByVal MotoString As String _
                                     , ByRef CPOSIString As String _
                                     ) As Boolean


        Dim strs() As String
        Dim cnt As Integer

        Dim tmpCPOSIEND() As String

        CPOSIString = ""
        If MotoString = "" Then
            Return True
        End If

        If InStr(MotoString, "<C POSI ") = 0 Then
            Return True
        End If

        ' Escaped \\, \< and \> are hidden first so an escaped > does not end a tag early; \\ goes
        ' first so that in "\\>" the > still counts as the real tag end.
        MotoString = Replace(MotoString, "\\", "【CSOLDETRO￥￥】")
        MotoString = Replace(MotoString, "\<", "【CSOLDETRO￥＜】")
        MotoString = Replace(MotoString, "\>", "【CSOLDETRO￥＞】")
        strs = Split(MotoString, "<C POSI ")
        For cnt = 1 To UBound(strs)
            CPOSIString = CPOSIString & "<C POSI "
            ' Only text up to the first > is kept; a piece with no > is kept whole and still gets
            ' a closing > appended.
            tmpCPOSIEND = Split(strs(cnt), ">")
            CPOSIString = CPOSIString & tmpCPOSIEND(0) & ">"
        Next
        CPOSIString = Replace(CPOSIString, "【CSOLDETRO￥￥】", "\\")
        CPOSIString = Replace(CPOSIString, "【CSOLDETRO￥＜】", "\<")
        CPOSIString = Replace(CPOSIString, "【CSOLDETRO￥＞】", "\>")
        Return True

    End Function


    ''' <summary>
    ''' Reads filename into ReadString after passing it through F_CodeConvert into a temp file: code
    ''' 1 with a Unicode reader when FileCode is True, code 2 with the system default encoding
    ''' otherwise. If conversion fails, a plain copy is read instead. Returns False for an empty
    ''' name, a missing file, a failed copy or a read error.
    ''' </summary>
    Public Function F_RaedToEndFile(ByVal filename As String _
         , ByRef ReadString As String _
         , Optional ByVal FileCode As Boolean = False _
         ) As Boolean


        Dim TempFile As String
        Dim errMessage As String = ""
        If filename = "" Then
            Return False
        End If
        If System.IO.File.Exists(filename) = False Then
            Return False
        End If
        TempFile = ""
        mdlOptionCommon.F_GetTempFile(mdlOptionCommon.g_DefaultTempPath & "TempFile.txt", TempFile)
        errMessage = ""
        If FileCode = True Then
            If mdlOptionCommon.F_CodeConvert(filename, TempFile, 1, True, errMessage) = False Then
                If mdlOptionCommon.F_CopyFile(filename, TempFile, True) = False Then
                    Return False
                End If
            End If
        Else
            If mdlOptionCommon.F_CodeConvert(filename, TempFile, 2, True, errMessage) = False Then
                If mdlOptionCommon.F_CopyFile(filename, TempFile, True) = False Then
                    Return False
                End If
            End If
        End If
        Try
            Dim sr As System.IO.StreamReader
            If FileCode = True Then
                sr = New System.IO.StreamReader(TempFile, System.Text.Encoding.Unicode)
            Else
                sr = New System.IO.StreamReader(TempFile, System.Text.Encoding.Default)
            End If
            ReadString = sr.ReadToEnd
            sr.Close()
        Catch ex As Exception
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Rewrites InFile in place so each comma-separated row inside a &lt;TableText name=...&gt; ...
    ''' &lt;/TableText&gt; block is broken into one field per line. Commas outside quotes become a
    ''' numbered marker plus CRLF, opening and closing quotes of quoted fields become numbered
    ''' markers, and doubled quotes are collapsed. Each marker and the text it stands for is
    ''' appended to RepTableList, the list F_KakoAfterText uses to rebuild the rows. Outside blocks
    ''' only bare LFs are tagged.
    ''' </summary>
    Public Function F_KakoBeforeText(ByVal InFile As String _
                                     , ByRef RepTableList As List(Of mdlHashira.T_TableList) _
                                     ) As Boolean

        If mdlOptionCommon.F_ExistFile(InFile, True) = False Then
            Return False
        End If

        Dim strdata As String = ""
        Dim strs() As String
        Dim cnt_i As Long
        Dim str As String = ""
        Dim tmpstr As String = ""

        Dim strs2() As String
        Dim cnt_j As Integer
        Dim msg As String = ""
        Dim msgcnt As Long = 0

        Dim BonkomojiFlg As Boolean = False
        Dim bonkomojiStr As String = ""
        Dim BonkomojiFlgCount As Integer
        Dim BonkomojiSpritFlg As Boolean
        Dim BonkomojiKaishiFlg As Integer
        Dim OneChara As String
        Dim DayTime As String = ""
        Dim OneObj3 As New mdlHashira.T_TableList
        Dim cnt_k As Integer
        Dim FileTempName As String
        FileTempName = ""
        mdlOptionCommon.F_GetTempFile(mdlOptionCommon.g_DefaultTempPath & "TempFile.txt", FileTempName)
        Dim sw As System.IO.StreamWriter = New System.IO.StreamWriter(FileTempName, True, System.Text.Encoding.Default)
        Dim sr As System.IO.StreamReader = New System.IO.StreamReader(InFile, System.Text.Encoding.Default)
        Try
            strdata = sr.ReadToEnd
            ' Unlike F_DeleteCharFromFile, a bare LF does not split lines here; it stays inside
            ' the line as a marker and gets a CRLF after it at the end, which F_KakoAfterText
            ' turns back into LF.
            strdata = Replace(strdata, vbCrLf, "<C Hashira_vbCrLf>")
            strdata = Replace(strdata, vbLf, "<C Hashira_vbLF>")
            strs = Split(strdata, "<C Hashira_vbCrLf>")
            For cnt_i = 0 To UBound(strs)
                str = strs(cnt_i)
                If str <> "" Then
                    If BonkomojiFlg = False Then
                        ' Block start and end tags are matched case-insensitively at the start of
                        ' a line; the opening line itself is never split, and the closing line is
                        ' also left alone because the flag is cleared before the test below.
                        If LCase(Left(str, Len("<TableText name="))) = LCase("<TableText name=") Then
                            BonkomojiFlg = True
                        End If
                    Else
                        If LCase(Left(str, Len("</TableText>"))) = LCase("</TableText>") Then
                            BonkomojiFlg = False
                        End If
                    End If
                    If BonkomojiFlg = True And LCase(Left(str, Len("<TableText name="))) <> LCase("<TableText name=") Then
                        strs2 = Split(str, ",")
                        For cnt_j = 0 To UBound(strs2)
                            tmpstr = strs2(cnt_j)
                            '先頭のダブルクォートが奇数個なら開始のダブルクォートあり
                            BonkomojiKaishiFlg = 0
                            BonkomojiSpritFlg = False
                            ' BonkomojiFlgCount is 1 while inside a quoted field and is not reset
                            ' per line, so a quoted field may continue across lines. A field
                            ' starting with a quote opens one when, scanning from its start, a
                            ' non-quote character is reached while the quote count so far is odd;
                            ' e.g. "a opens, ""a does not.
                            If BonkomojiFlgCount = 0 And Mid(tmpstr, 1, 1) = """" Then
                                For cnt_k = 1 To Len(tmpstr)
                                    OneChara = Mid(tmpstr, cnt_k, 1)
                                    If OneChara = """" Then
                                        BonkomojiKaishiFlg += 1
                                    Else
                                        If (BonkomojiKaishiFlg Mod 2) = 1 Then
                                            BonkomojiSpritFlg = True
                                            BonkomojiFlgCount = 1
                                            Exit For
                                        End If
                                    End If
                                Next
                                If BonkomojiSpritFlg = True Then
                                    msgcnt += 1
                                    DayTime = ""
                                    If F_GetDayTime(DayTime, 1) = False Then
                                        Return False
                                    End If
                                    msg = """"
                                    ' Only the leading quote is swapped for the marker; marker
                                    ' names carry the running count msgcnt and a timestamp from
                                    ' F_GetDayTime with Flg 1.
                                    bonkomojiStr = "<C HashiraSTA_" & msgcnt & "_" & DayTime & ">"
                                    tmpstr = bonkomojiStr & Mid(tmpstr, 2)
                                    OneObj3.BeforeString = bonkomojiStr
                                    OneObj3.AfterString = msg
                                    RepTableList.Add(OneObj3)
                                End If
                            End If
                            '末尾のダブルクォートが奇数個なら終端のダブルクォートあり
                            BonkomojiKaishiFlg = 0
                            BonkomojiSpritFlg = False
                            ' Checked after the opening step, so a field like "abc" both opens and
                            ' closes. Scanning back from the end, the last quote closes the field
                            ' when a non-quote character is reached with an odd count; e.g. b"
                            ' closes, b"" does not.
                            If BonkomojiFlgCount = 1 And Right(tmpstr, 1) = """" Then
                                For cnt_k = Len(tmpstr) To 1 Step -1
                                    OneChara = Mid(tmpstr, cnt_k, 1)
                                    If OneChara = """" Then
                                        BonkomojiKaishiFlg += 1
                                    Else
                                        If (BonkomojiKaishiFlg Mod 2) = 1 Then
                                            BonkomojiSpritFlg = True
                                            BonkomojiFlgCount = 0
                                            Exit For
                                        End If
                                    End If
                                Next
                                If BonkomojiSpritFlg = True Then
                                    msgcnt += 1
                                    DayTime = ""
                                    If F_GetDayTime(DayTime, 1) = False Then
                                        Return False
                                    End If
                                    msg = """"
                                    bonkomojiStr = "<C HashiraEND_" & msgcnt & "_" & DayTime & ">"
                                    tmpstr = Left(tmpstr, Len(tmpstr) - 1) & bonkomojiStr
                                    OneObj3.BeforeString = bonkomojiStr
                                    OneObj3.AfterString = msg
                                    RepTableList.Add(OneObj3)
                                End If
                            End If
                            'カンマで区切られてて最後でなければ区切りの目印を入れる
                            If cnt_j < UBound(strs2) Then
                                ' Outside a quote, the comma becomes a marker plus CRLF, putting
                                ' the next field on its own line, and the marker maps back to ",<C
                                ' Hashira_aida>"; inside a quote the comma is kept. E.g. "a,b",c
                                ' becomes the start marker, a,b, the end marker, a comma marker,
                                ' CRLF, then c.
                                If BonkomojiFlgCount = 0 Then
                                    msgcnt = msgcnt + 1
                                    DayTime = ""
                                    If F_GetDayTime(DayTime, 1) = False Then
                                        Return False
                                    End If
                                    msg = ",<C Hashira_aida>"
                                    bonkomojiStr = "<C Hashira_" & msgcnt & "_" & DayTime & ">"
                                    tmpstr = tmpstr & bonkomojiStr & vbCrLf
                                    OneObj3.BeforeString = bonkomojiStr
                                    OneObj3.AfterString = msg
                                    RepTableList.Add(OneObj3)
                                Else
                                    tmpstr = tmpstr & ","
                                End If
                            End If
                            strs2(cnt_j) = tmpstr
                        Next
                        ' Fields are joined with nothing because their commas were already
                        ' re-added or replaced; "" is collapsed only after marking, so the quote
                        ' counts above saw the doubled form.
                        str = Join(strs2, "")
                        str = Replace(str, """""", """")
                    End If
                End If
                str = Replace(str, "<C Hashira_vbLF>", "<C Hashira_vbLF>" & vbCrLf)
                strs(cnt_i) = str
            Next
            strdata = Join(strs, vbCrLf)
            sw.Write(strdata)
        Catch ex As Exception
            Return False
        Finally
            sw.Close()
            sr.Close()
        End Try
        ' The temp result replaces InFile by deleting it and copying the temp file over it.
        If mdlOptionCommon.F_DeleteFile(InFile, True) = False Then
            Return False
        End If
        If mdlOptionCommon.F_CopyFile(FileTempName, InFile, True) = False Then
            Return False
        End If
        Return True

    End Function

    ''' <summary>
    ''' Undoes F_KakoBeforeText on InFile in place: inside &lt;TableText name=...&gt; blocks every
    ''' quote is doubled back, then every marker in RepTableList is replaced by its text, and
    ''' finally comma markers and their line breaks are removed so split fields rejoin. E.g. "a,b",c
    ''' round-trips: its two quote markers become single quotes and its comma marker becomes ","
    ''' again.
    ''' </summary>
    Public Function F_KakoAfterText(ByVal InFile As String _
                                     , ByVal RepTableList As List(Of mdlHashira.T_TableList) _
                                     ) As Boolean

        If mdlOptionCommon.F_ExistFile(InFile, True) = False Then
            Return False
        End If

        Dim strdata As String = ""
        Dim strs() As String
        Dim cnt_j As Long
        Dim str As String = ""
        Dim cnt_k As Integer
        Dim FileTempName As String
        Dim sw As System.IO.StreamWriter
        Dim sr As System.IO.StreamReader
        Dim BonkomojiFlg As Boolean = False

        strdata = ""
        FileTempName = ""
        mdlOptionCommon.F_GetTempFile(mdlOptionCommon.g_DefaultTempPath & "TempFile.txt", FileTempName)
        sw = New System.IO.StreamWriter(FileTempName, True, System.Text.Encoding.Default)
        sr = New System.IO.StreamReader(InFile, System.Text.Encoding.Default)
        Try
            strdata = sr.ReadToEnd
            strdata = Replace(strdata, vbCrLf, "<C Hashira_vbCrLf>")
            strs = Split(strdata, "<C Hashira_vbCrLf>")

            For cnt_j = 0 To UBound(strs)

                str = strs(cnt_j)

                If BonkomojiFlg = False Then
                    If LCase(Left(str, Len("<TableText name="))) = LCase("<TableText name=") Then
                        BonkomojiFlg = True
                    End If
                Else
                    If LCase(Left(str, Len("</TableText>"))) = LCase("</TableText>") Then
                        BonkomojiFlg = False
                    End If
                End If
                If BonkomojiFlg = True And LCase(Left(str, Len("<TableText name="))) <> LCase("<TableText name=") Then
                    ' Doubling runs before the markers are replaced, so only quotes that were in
                    ' the field text are doubled, while the quotes restored from markers stay
                    ' single.
                    str = Replace(str, """", """""")
                End If

                For cnt_k = RepTableList.Count - 1 To 0 Step -1
                    str = Replace(str, RepTableList(cnt_k).BeforeString, RepTableList(cnt_k).AfterString)
                Next

                strs(cnt_j) = str

            Next
            strdata = Join(strs, vbCrLf)
            strdata = Replace(strdata, "<C Hashira_vbLF>" & vbCrLf, vbLf)
            ' Each comma marker became ",<C Hashira_aida>" and is followed by the CRLF
            ' F_KakoBeforeText added; removing both leaves only the comma and rejoins the row. LF
            ' markers are restored the same way just before.
            strdata = Replace(strdata, "<C Hashira_aida>" & vbCrLf, "")
            sw.Write(strdata)
        Catch ex As Exception
            Return False
        Finally
            sw.Close()
            sr.Close()
        End Try
        If mdlOptionCommon.F_DeleteFile(InFile, True) = False Then
            Return False
        End If
        If mdlOptionCommon.F_CopyFile(FileTempName, InFile, True) = False Then
            Return False
        End If

        Return True

    End Function


    ''' <summary>
    ''' Formats the current local time into DayTime: Flg 0 to the minute, 1 to the second, 2 with
    ''' milliseconds and separators; any other Flg gives "" yet still returns True.
    ''' </summary>
    Public Function F_GetDayTime(ByRef DayTime As String _
                            , ByVal Flg As Integer _
                            ) As Boolean

        Try
            Dim dt As DateTime
            dt = New DateTime(DateTime.Now.Ticks)
            If Flg = 0 Then
                DayTime = dt.ToString("yyyyMMddHHmm")
            ElseIf Flg = 1 Then
                DayTime = dt.ToString("yyyyMMddHHmmss")
            ElseIf Flg = 2 Then
                DayTime = dt.ToString("yyyy-MM-dd HH:mm:ss.fff")
            Else
                DayTime = ""
            End If
            Return True
        Catch ex As Exception
            DayTime = ""
            Return False
        End Try


    End Function

    ''' <summary>
    ''' Reads InFile, hides every tag other than &lt;C POSI ...&gt; behind numbered placeholders,
    ''' then walks the text split at each "&lt;C POSI": when a listed \_ keyword is open with no \/
    ''' after it in a piece, that piece gets \/ appended and the next piece gets the keyword right
    ''' after its tag's &gt;. Placeholders and escapes are then restored and the result replaces
    ''' OutFile. Returns False on a missing InFile, a failed read, or a failed delete or copy of
    ''' OutFile.
    ''' </summary>
    Public Function F_AddCPOSICharaAttribute(ByVal InFile As String _
                                        , ByVal OutFile As String _
                                        ) As Boolean


        Dim cnt As Integer
        Dim cnt2 As Integer
        Dim cnt3 As Integer
        Dim OneKeyWord As String
        Dim reptmp As String
        Dim FileTempName As String
        Dim strdata As String = ""

        If mdlOptionCommon.F_ExistFile(InFile, True) = False Then
            Return False
        End If
        Dim HTMLTagCount As Integer
        Dim HTMLTagRepName As String
        Dim KareMojiLIST As Hashtable
        Dim tmpHTMLTagRepName As String
        Dim tmpStr As String = ""
        Dim tmpStr2 As String = ""
        Dim CPOSIAttribut() As String

        Dim sw As System.IO.StreamWriter
        Dim sr As System.IO.StreamReader

        Dim CPOSIMOJI() As String

        Dim moji() As String
        Dim tmp() As String
        Dim attributiri As Integer
        Dim attributirContinue As Boolean
        Dim BrCount As Integer
        Dim arrKeyWord As List(Of String)


        tmpStr = ""
        tmpStr2 = ""
        moji = Nothing
        HTMLTagCount = 0
        HTMLTagRepName = ""
        tmpHTMLTagRepName = ""
        KareMojiLIST = New Hashtable
        arrKeyWord = New List(Of String)
        arrKeyWord.Add("\_f")
        arrKeyWord.Add("\_h")
        arrKeyWord.Add("\_t")
        arrKeyWord.Add("\_q")
        arrKeyWord.Add("\_i")
        arrKeyWord.Add("\_p")
        arrKeyWord.Add("\_r")
        arrKeyWord.Add("\_z")
        arrKeyWord.Add("\_v")
        arrKeyWord.Add("\_w")

        FileTempName = ""
        mdlOptionCommon.F_GetTempFile(mdlOptionCommon.g_DefaultTempPath & "TempFile.txt", FileTempName)
        sw = New System.IO.StreamWriter(FileTempName, True, System.Text.Encoding.Default)
        sr = New System.IO.StreamReader(InFile, System.Text.Encoding.Default)
        Try


            ' The text is read through F_RaedToEndFile with FileCode left False, i.e. code 2 and
            ' the system default encoding.
            If F_RaedToEndFile(InFile, strdata) = False Then
                Return False
            End If

            ' Escaped \\, \< and \> are masked so they are not taken as tag brackets; \\ goes
            ' first so that in "\\<" the < stays a real bracket.
            strdata = Replace(strdata, "\\", "【CSOLDETRO￥￥】")
            strdata = Replace(strdata, "\<", "【CSOLDETRO￥＜】")
            strdata = Replace(strdata, "\>", "【CSOLDETRO￥＞】")
            moji = Split(strdata, "<")

            ' Piece 0 is the text before the first <, so tags start at piece 1. A piece containing
            ' > holds a whole tag body, which is replaced up to its first > by a placeholder saved
            ' in KareMojiLIST.
            For cnt = 1 To UBound(moji)
                If Left(moji(cnt), Len("C POSI")) <> "C POSI" Then
                    If InStr(moji(cnt), ">") > 0 Then
                        tmp = Split(moji(cnt), ">")
                        HTMLTagCount += 1
                        HTMLTagRepName = "【CSOLDETROCOMMAND" & HTMLTagCount & "】"
                        KareMojiLIST.Add(HTMLTagRepName, tmp(0))
                        tmp(0) = HTMLTagRepName
                        moji(cnt) = Join(tmp, ">")
                    Else
                        ' A tag piece without > holds a nested <, so following pieces are
                        ' swallowed whole, counting opens (1, plus each piece's own < and the < it
                        ' was split at) against > closes until they match; e.g. "<a<b>c>" splits
                        ' into "a" and "b>c>", giving 2 opens and 2 closes, so both become
                        ' placeholders and cnt moves past them.
                        BrCount = 0
                        attributiri = 1
                        attributirContinue = True
                        HTMLTagCount += 1
                        HTMLTagRepName = "【CSOLDETROCOMMAND" & HTMLTagCount & "】"
                        KareMojiLIST.Add(HTMLTagRepName, moji(cnt))
                        moji(cnt) = HTMLTagRepName

                        Do While attributirContinue = True
                            cnt += 1
                            If cnt <= UBound(moji) Then
                                BrCount += F_CntStr(moji(cnt), ">")
                                attributiri += (F_CntStr(moji(cnt), "<") + 1)
                                If (attributiri = BrCount) Then
                                    attributirContinue = False
                                End If

                                HTMLTagCount += 1
                                HTMLTagRepName = "【CSOLDETROCOMMAND" & HTMLTagCount & "】"
                                KareMojiLIST.Add(HTMLTagRepName, moji(cnt))
                                moji(cnt) = HTMLTagRepName
                            Else
                                attributirContinue = False
                            End If

                        Loop

                    End If
                End If
            Next
            strdata = Join(moji, "<")

            ' Each piece after the first starts with the attributes of one <C POSI tag and runs to
            ' the next such tag.
            CPOSIMOJI = Split(strdata, "<C POSI")
            tmpStr2 = ""
            OneKeyWord = ""
            For cnt = 0 To UBound(CPOSIMOJI)
                If CPOSIMOJI(cnt) <> "" Then
                    If InStr(CPOSIMOJI(cnt), "\_") > 0 Then
                        CPOSIAttribut = Split(CPOSIMOJI(cnt), "\_")
                        OneKeyWord = ""
                        ' The search runs from the last \_ segment backwards, so the keyword found
                        ' is the last listed one in the piece. OneKeyWord is reset only when a
                        ' piece contains \_, so a piece without one keeps the previous piece's
                        ' keyword.
                        For cnt2 = UBound(CPOSIAttribut) To 1 Step -1
                            For cnt3 = 0 To arrKeyWord.Count - 1
                                If arrKeyWord(cnt3) = "\_" & Left(CPOSIAttribut(cnt2), 1) Then
                                    OneKeyWord = arrKeyWord(cnt3)
                                    Exit For
                                End If
                            Next
                            If OneKeyWord <> "" Then
                                Exit For
                            End If
                        Next
                    End If
                End If
                ' tmpStr2 holds the keyword still open at the end of a piece: set when no \/
                ' follows the keyword's first occurrence, cleared when one does or when a piece
                ' with no keyword contains \/, and otherwise carried over from the previous piece.
                If OneKeyWord <> "" Then
                    If InStr(CPOSIMOJI(cnt), OneKeyWord) > 0 Then
                        CPOSIAttribut = Split(CPOSIMOJI(cnt), OneKeyWord)
                        If InStr(CPOSIAttribut(1), "\/") = 0 Then
                            tmpStr2 = OneKeyWord
                        Else
                            tmpStr2 = ""
                        End If
                    End If
                Else
                    If InStr(CPOSIMOJI(cnt), "\/") > 0 Then
                        tmpStr2 = ""
                    End If
                End If
                ' E.g. "<C POSI 1>\_fabc<C POSI 2>def" becomes "<C POSI 1>\_fabc\/<C POSI
                ' 2>\_fdef\/": the open \_f is closed before each tag and reopened after the next
                ' tag's >. If the next piece has no >, the keyword goes at its start.
                If tmpStr2 <> "" Then
                    CPOSIMOJI(cnt) = CPOSIMOJI(cnt) & "\/"
                    If (cnt + 1) <= UBound(CPOSIMOJI) Then
                        tmpStr = Left(CPOSIMOJI(cnt + 1), InStr(CPOSIMOJI(cnt + 1), ">"))
                        CPOSIMOJI(cnt + 1) = tmpStr & tmpStr2 & Mid(CPOSIMOJI(cnt + 1), Len(tmpStr) + 1)
                    End If
                End If
            Next
            strdata = Join(CPOSIMOJI, "<C POSI")
            ' Placeholders are restored by number; the closing 】 keeps 【CSOLDETROCOMMAND1】 from
            ' matching inside 【CSOLDETROCOMMAND10】.
            For cnt = 1 To HTMLTagCount
                tmpHTMLTagRepName = "【CSOLDETROCOMMAND" & cnt & "】"
                If KareMojiLIST.ContainsKey(tmpHTMLTagRepName) Then
                    reptmp = CStr(KareMojiLIST(tmpHTMLTagRepName))
                    strdata = Replace(strdata, tmpHTMLTagRepName, reptmp)
                Else
                    strdata = Replace(strdata, tmpHTMLTagRepName, "")
                End If
            Next

            strdata = Replace(strdata, "【CSOLDETRO￥￥】", "\\")
            strdata = Replace(strdata, "【CSOLDETRO￥＜】", "\<")
            strdata = Replace(strdata, "【CSOLDETRO￥＞】", "\>")
            sw.Write(strdata)
        Catch ex As Exception
            Return False
        Finally
            sw.Close()
            sr.Close()
        End Try
        ' OutFile is deleted and the temp result copied to it; a failed delete stops before the
        ' copy.
        If mdlOptionCommon.F_DeleteFile(OutFile, True) = False Then
            Return False
        End If
        If mdlOptionCommon.F_CopyFile(FileTempName, OutFile, True) = False Then
            Return False
        End If

        Return True

    End Function


    ''' <summary>
    ''' Counts non-overlapping occurrences of CountStr in MotoStr, searching on from just past each
    ''' match; e.g. "&gt;" in "a&gt;&gt;b&gt;" gives 3 and "aa" in "aaa" gives 1. An empty MotoStr
    ''' gives 0.
    ''' </summary>
    Public Function F_CntStr(ByVal MotoStr As String _
                                         , ByVal CountStr As String _
                                         ) As Integer
        Dim cnt As Integer = 1
        Dim cntStr As Integer = Len(CountStr)
        Dim cntMatch As Integer = 0

        Do

            cnt = InStr(cnt, MotoStr, CountStr)
            If cnt > 0 Then
                cnt = cnt + cntStr
                cntMatch += 1
            End If

            If cnt = 0 Then
                Exit Do
            End If
        Loop


        Return cntMatch

    End Function


End Module
