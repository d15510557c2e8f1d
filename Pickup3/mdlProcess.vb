Option Explicit On

Module mdlProcess
    ''' <summary>
    ''' 設定ファイルに保存する値（表示中のタブと各コントロールの値）を1つの文字列にする。
    ''' 保存・読み込み時の値と比べて、保存されていない変更を調べるのに使う。使用中ファイル一覧は含まない。
    ''' </summary>
    Public Function F_compare() As String
        ' The lines are joined with CRLF, so two results match only when the tab and every saved
        ' value match.
        Return String.Join(vbCrLf, mdlLoadSave.F_GetBatLines(frmMain.TabControl))
    End Function
End Module
