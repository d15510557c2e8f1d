Option Explicit On

Imports System.IO

Module mdlLoadSave
    '設定ファイルの1行目（標準抽出ユーティリティで作成したファイルの印）
    Const c_BatMark As String = "rem 標準抽出ユーティリティ設定ファイル"

    ''' <summary>
    ''' 設定ファイルを読み込み、表示するタブと TabControl 内の各コントロールの値を戻す。
    ''' 1行目が c_BatMark でないファイルや読めないファイルは False を返す。
    ''' </summary>
    Public Function F_LoadBat(ByVal TabCtl As TabControl, ByVal FileName As String) As Boolean
        ' Lines stays unassigned only on the path that returns False, so the checks below always
        ' see an array that was read.
        Dim Lines() As String
        Try
            ' Read with Encoding.Default, the same encoding F_SaveBat writes with; any read error
            ' ends in False and no control is touched.
            Lines = File.ReadAllLines(FileName, System.Text.Encoding.Default)
        Catch ex As Exception
            Return False
        End Try
        ' An empty file, or one whose first line is not exactly c_BatMark, is rejected before any
        ' value is applied.
        If Lines.Length = 0 OrElse Lines(0) <> c_BatMark Then Return False

        '「rem 名前=値」の行をコントロール名で戻す
        For Each sLine As String In Lines
            ' The mark line also starts with "rem " but has no "=", so the test below skips it;
            ' lines that do not start with "rem " are ignored as well.
            Dim iPos As Integer = InStr(sLine, "=")
            If Left(sLine, 4) = "rem " And iPos > 0 Then
                ' The name runs from character 5 up to the first "=": for "rem TB_A=abc", iPos is
                ' 9, so the name is Mid(sLine, 5, 4) = "TB_A" and the value is "abc"; any later
                ' "=" signs stay in the value.
                Dim sName As String = Mid(sLine, 5, iPos - 5)
                Dim sValue As String = Mid(sLine, iPos + 1)
                If sName = "Tab" Then
                    ' F_GetBatLines writes Tab first, so the page is chosen before the controls
                    ' are set; a name repeated in the file is set again, and the last line wins.
                    TabCtl.SelectedIndex = CInt(sValue)
                Else
                    ' Find also searches nested controls, while F_GetBatLines writes only controls
                    ' placed directly on a page; a name with no match is passed over.
                    For Each ctl As Control In TabCtl.Controls.Find(sName, True)
                        F_SetValue(ctl, sValue)
                    Next
                End If
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' 表示中のタブと TabControl 内の各コントロールの値を設定ファイルに書き出す（Encoding.Default）。
    ''' </summary>
    Public Function F_SaveBat(ByVal TabCtl As TabControl, ByVal FileName As String) As Boolean
        Try
            ' False overwrites any existing file; the mark line comes first so that F_LoadBat
            ' accepts the file.
            Using stm As New StreamWriter(FileName, False, System.Text.Encoding.Default)
                stm.WriteLine(c_BatMark)
                For Each sLine As String In F_GetBatLines(TabCtl)
                    stm.WriteLine("rem " & sLine)
                Next
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' 設定ファイルに保存する値を「名前=値」で返す。先頭は表示中のタブ（Tab=番号）、続いて各タブの
    ''' テキストボックスの文字列、チェックボックス・ラジオボタンの True/False。
    ''' </summary>
    Public Function F_GetBatLines(ByVal TabCtl As TabControl) As List(Of String)
        Dim Lines As New List(Of String)
        Lines.Add("Tab=" & TabCtl.SelectedIndex)
        For Each page As TabPage In TabCtl.TabPages
            For Each ctl As Object In page.Controls
                If TypeOf ctl Is TextBox Then
                    Lines.Add(ctl.Name & "=" & ctl.Text)
                ElseIf TypeOf ctl Is CheckBox OrElse TypeOf ctl Is RadioButton Then
                    ' Checked becomes the text "True" or "False", which CBool in F_SetValue reads
                    ' back.
                    Lines.Add(ctl.Name & "=" & ctl.Checked)
                End If
            Next
        Next
        Return Lines
    End Function

    ''' <summary>
    ''' テキストボックスには文字列を、チェックボックス・ラジオボタンには True/False を入れる。
    ''' </summary>
    Public Sub F_SetValue(ByVal ctl As Object, ByVal Value As String)
        'バインドされた My.Settings にも入れる（未表示のタブのコントロールは、表示されたときに My.Settings の値になるため）
        Dim sName As String = ctl.DataBindings(0).BindingMemberInfo.BindingField
        ' Every control that is not a TextBox is treated as a check box or radio button, so its
        ' value must convert with CBool; My.Settings is keyed by the bound field, not by the
        ' control name.
        If TypeOf ctl Is TextBox Then
            My.Settings(sName) = Value
            ctl.Text = Value
        Else
            My.Settings(sName) = CBool(Value)
            ctl.Checked = CBool(Value)
        End If
    End Sub
End Module
