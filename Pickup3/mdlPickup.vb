Option Explicit On

''' <summary>
''' 標準抽出ユーティリティの共通データ
''' </summary>
Module mdlPickup
    Public g_AppliTitle As String = "標準抽出ユーティリティ"
    '使用中ファイル（古い順、最大5件）
    Public g_UsedFileList As New ArrayList
    Public g_PerlPath As String = ""
    ''' <summary>
    ''' This is a folder name, not a path; per its comment, it sits under the user's TEMP folder.
    ''' </summary>
    Public g_tmpNativeFolder As String = "Pickup"  'ユーザーの一時処理フォルダ名(TEMP)
End Module
