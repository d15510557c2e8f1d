Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports System.Threading
Imports System.Text
Imports System.IO

''' <summary>
''' Shared helpers for the rest of the program. Nearly every function reports failure as a False
''' return, usually with a message in a ByRef ErrMessage, and does not throw. Many of them check for
''' files through F_ExistFile with its default size test, so a zero-byte file counts as missing
''' throughout this module.
''' </summary>
Module mdlOptionCommon
#Region "●変数、API"
    '文字コード変換関連API
    Public Declare Function GetEncodingType Lib "CodeConvert.dll" (ByVal FileName As String) As Integer
    ''' <summary>
    ''' Only F_GetFileEncodeNo calls this, and F_CodeConvert acts on the result. A result of 0 is
    ''' treated as a failed lookup, 2 takes the ANSI branch, and 3 to 6 take the Unicode branch. Any
    ''' other value matches no branch in F_CodeConvert.
    ''' </summary>
    Public Declare Function GetEncodingType2 Lib "CodeConvert.dll" (ByVal FileName As String) As Integer
    ''' <summary>
    ''' F_CodeConvert uses this for ConvMode 1 when the source was classified as 2. A False return
    ''' or a thrown exception both become the same error message there.
    ''' </summary>
    Public Declare Function CvtSjis2UnicodeFile Lib "CodeConvert.dll" (ByVal sjisFile As String, ByVal unicodeFile As String) As Boolean
    ''' <summary>
    ''' F_CodeConvert uses this for ConvMode 2 when the source was classified as 3 to 6. The table
    ''' checks call F_CodeConvert with mode 2, so this produces the ANSI copy they read.
    ''' </summary>
    Public Declare Function CvtUnicode2SjisFile Lib "CodeConvert.dll" (ByVal unicodeFile As String, ByVal sjisFile As String) As Boolean
    Public Declare Function IsMdsCode Lib "CodeConvert.dll" (ByVal codeString As String) As Boolean
    ''' <summary>
    ''' Called with False before every encoding lookup in this module. If the DLL cannot be loaded,
    ''' F_CodeConvert ignores the resulting exception, but the same exception inside
    ''' F_GetFileEncodeNo ends the lookup with an error.
    ''' </summary>
    Public Declare Sub ShareExclusive Lib "CodeConvert.dll" (ByVal flag As Boolean)
    ''' <summary>
    ''' F_CodeConvert uses this for ConvMode 3 when the source was classified as 3 to 6. An ANSI
    ''' source with mode 3 is refused before this is reached.
    ''' </summary>
    Public Declare Function CvtUnicodeS2UnicodeGFile Lib "CodeConvert.dll" (ByVal unicodeFile As String, ByVal sjisFile As String) As Boolean

    'AutoB2ShellのVersion取得用
    Public Declare Function GetTopVersion Lib "B2autoShell.dll" () As String

    'Mime-Typeの取得（dll）
    Public Declare Function FindMimeFromData Lib "urlmon.dll" _
   (ByVal pBC As IntPtr,
     <MarshalAs(UnmanagedType.LPWStr)> ByVal pwzUrl As String,
     <MarshalAs(UnmanagedType.LPArray, ArraySubType:=UnmanagedType.I1, SizeParamIndex:=3)> ByVal pBuffer As Byte(),
     ByVal cbSize As Integer,
     <MarshalAs(UnmanagedType.LPWStr)> ByVal pwzMimeProposed As String,
     ByVal dwMimeFlags As Integer, ByRef ppwzMimeOut As IntPtr, ByVal dwReserved As Integer) As Integer

    'ファイルに関連付けられたプログラムの取得
    Public Declare Function FindExecutable Lib "shell32.dll" (ByVal lpFile As String, ByVal lpDirectory As String, ByVal lpResult As StringBuilder) As Integer

    'ドキュメントからの書式取得
    Public Declare Function GetStyFromDocument Lib "MorXmlApi.dll" (ByVal pDocPath As String, ByVal pStyPath As String) As Boolean

    'ロングパス名をショートパス名にする宣言
    <DllImport("kernel32.dll", CharSet:=CharSet.Auto)>
    Private Function GetShortPathName(<MarshalAs(UnmanagedType.LPTStr)> ByVal path As String, <MarshalAs(UnmanagedType.LPTStr)> ByVal shortPath As StringBuilder, ByVal shortPathLength As Integer) As Integer
    End Function

    'Iniファイル読み書き
    Public Class IniApi
        ''' <summary>
        ''' CharSet.Auto binds to the wide entry point on NT-family Windows, so the StringBuilder is
        ''' filled as UTF-16. The returned character count is discarded by F_GetIniFileValue.
        ''' </summary>
        <DllImport("kernel32", CharSet:=CharSet.Auto, SetLastError:=True)>
        Public Shared Function GetPrivateProfileString(
            <MarshalAs(UnmanagedType.LPTStr)> ByVal lpApplicationName As String,
            <MarshalAs(UnmanagedType.LPTStr)> ByVal lpKeyName As String,
            <MarshalAs(UnmanagedType.LPTStr)> ByVal lpDefault As String,
            <MarshalAs(UnmanagedType.LPTStr)> ByVal lpReturnedString As StringBuilder,
            ByVal nSize As UInteger,
            <MarshalAs(UnmanagedType.LPTStr)> ByVal lpFileName As String) As UInteger
        End Function

        ''' <summary>
        ''' The nonzero-on-success result is not read by F_WriteIniFileValue. Only a marshalling
        ''' exception makes that wrapper return False. The table checks use this to write error
        ''' entries into the result file.
        ''' </summary>
        <DllImport("kernel32", CharSet:=CharSet.Auto, SetLastError:=True)>
        Public Shared Function WritePrivateProfileString(
            <MarshalAs(UnmanagedType.LPTStr)> ByVal lpApplicationName As String,
            <MarshalAs(UnmanagedType.LPTStr)> ByVal lpKeyName As String,
            <MarshalAs(UnmanagedType.LPTStr)> ByVal lpString As String,
            <MarshalAs(UnmanagedType.LPTStr)> ByVal lpFileName As String) As UInteger
        End Function
    End Class

    'デフォルト設定値
    Public g_DefaultTempPath As String = Application.StartupPath & "\Temp\"

#End Region
#Region "●Iniファイル関連"
    '●Iniファイルから値の取得
    Public Function F_GetIniFileValue(ByVal IniFileName As String, ByVal SectionName As String,
                                          ByVal KeyName As String, ByVal DefaultValue As String, ByRef getValue As String) As Boolean
        'SectionName:：取得するデータのセクション
        'KeyName：取得するデータのキー名
        'DefaultValue：該当するデータが存在しない場合に返される値
        'getValue:取得したデータを返す
        Dim stringBuilder As New StringBuilder(256)
        ' Only an exception from the P/Invoke call reaches the Catch. A key that is absent is not
        ' an error, because the API itself copies DefaultValue into the buffer and True is
        ' returned.
        Try
            ' nSize is the buffer capacity of 256 characters. The API truncates longer values to
            ' fit, so a value of 300 characters comes back cut to 255 characters plus the
            ' terminator.
            IniApi.GetPrivateProfileString(SectionName, KeyName, DefaultValue, stringBuilder, _
                                       Convert.ToUInt32(stringBuilder.Capacity), IniFileName)
            getValue = stringBuilder.ToString
            Return True
        Catch ex As Exception
            ' getValue is written on both paths, so callers can use it without checking the
            ' result.
            getValue = DefaultValue
            Return False
        End Try

    End Function

    '●Iniファイルへ値の設定
    Public Function F_WriteIniFileValue(ByVal IniFileName As String, ByVal SectionName As String,
                                            ByVal KeyName As String, ByVal setValue As String) As Boolean
        'SectionName:：設定するデータのセクション
        'KeyName：設定するデータのキー名                
        'setValue：設定する値
        Try
            ' WritePrivateProfileString creates the file and the section when they are missing.
            ' This is how F_CheckTable adds error entries under a section named after the table
            ' file.
            IniApi.WritePrivateProfileString(SectionName, KeyName, setValue, IniFileName)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

#End Region
#Region "ファイルのエンコードの取得、コードの変換"
    ''' <summary>
    ''' Fills EncodeNo with the DLL's classification of FileName. EncodeNo is 0 and False is
    ''' returned when the file is missing or empty, or when the DLL call throws. A DLL result of 0
    ''' is passed through with True, and F_CodeConvert rejects it later.
    ''' </summary>
    Public Function F_GetFileEncodeNo(ByVal FileName As String, ByRef EncodeNo As Integer, ByRef ErrMessage As String) As Boolean
        Dim Utf8Text As String
        Dim AnsiText As String

        '引数チェック
        If F_ExistFile(FileName, True) = False Then
            ' F_ExistFile is called with its size test on, so a zero-byte file gets this "does not
            ' exist" message as well.
            ErrMessage = String.Concat("「", FileName, "」", "が存在しません。")
            EncodeNo = 0
            Return False
        Else
            '文字コード取得
            Try
                ShareExclusive(False)
                EncodeNo = GetEncodingType2(FileName)
                ' For a result of 6 the file is decoded both as UTF-8 and with the system ANSI
                ' code page. If the two texts are identical, no byte decodes differently (for
                ' instance a file of only ASCII characters), so it is reclassified as 2 and
                ' F_CodeConvert handles it as ANSI.
                If EncodeNo = 6 Then
                    ' A read failure here is swallowed and leaves EncodeNo at 6. The outer Catch
                    ' only covers the DLL calls.
                    Try
                        Utf8Text = My.Computer.FileSystem.ReadAllText(FileName, System.Text.Encoding.UTF8)
                        AnsiText = My.Computer.FileSystem.ReadAllText(FileName, System.Text.Encoding.Default)

                        If Utf8Text = AnsiText Then
                            EncodeNo = 2
                        End If
                    Catch ex As Exception
                    End Try
                End If
            Catch ex As Exception
                ErrMessage = "ファイルのエンコード取得エラー。"
                EncodeNo = 0
                Return False
            End Try
        End If

        'F_GetFileEncodeNo成功
        Return True
    End Function

    ''' <summary>
    ''' Picks a conversion from the source's encoding class and ConvMode. For class 2 (ANSI), mode 1
    ''' converts, mode 2 copies only when CopyMode is True, and mode 3 fails. For classes 3 to 6,
    ''' mode 1 copies only when CopyMode is True, and modes 2 and 3 convert. The table checks call
    ''' mode 2 with CopyMode True, so their temporary table copy is always ANSI.
    ''' </summary>
    Public Function F_CodeConvert(ByVal inFileName As String, ByVal outFileName As String, ByVal ConvMode As Integer, ByVal CopyMode As Boolean, ByRef ErrMessage As String) As Boolean
        'ConvMode・・・変換モード・・・1：Ansi2Unicode　2：Unicode2Ansi 3:Unicode2UnicodeG
        'CopyMode・・・変換対象時にコピーさせるフラグ

        Dim intEncodeNo As Integer
        Dim tmpFile As String

        '引数チェック
        If F_ExistFile(inFileName, True) = False Then
            ErrMessage = String.Concat("「", inFileName, "」", "が存在しません。")
            Return False
        End If
        Try
            ' Integer comparisons cannot throw, so the surrounding Catch is never reached. A value
            ' of 0 and a value outside 1 to 3 (for example -1 or 4) only get different messages.
            If ConvMode = 0 Then
                ErrMessage = "変換モードを指定してください。"
                Return False
            Else
                If ConvMode < 1 Or 3 < ConvMode Then
                    ErrMessage = "変換モードは、1～3で指定してください。"
                    Return False
                End If
            End If
        Catch ex As Exception
            ErrMessage = "変換モードが正しくありません。"
            Return False
        End Try

        ' A missing DLL is ignored here on purpose. The same failure inside F_GetFileEncodeNo is
        ' caught there and stops the conversion with a message.
        Try
            ShareExclusive(False)
        Catch ex As Exception
        End Try

        intEncodeNo = 0
        ' intEncodeNo is reset first because F_GetFileEncodeNo leaves it unassigned on its success
        ' path when the DLL returns normally.
        If F_GetFileEncodeNo(inFileName, intEncodeNo, ErrMessage) = False Then
            Return False
        End If
        tmpFile = ""
        F_GetTempFile(g_DefaultTempPath & "ansitouni.tmp", tmpFile)
        F_DeleteFile(tmpFile)
        ' An encoding class outside 0, 2 and 3 to 6 (for example 1 or 7) matches no Case. The
        ' function then ends with its default False and leaves ErrMessage unchanged.
        Select Case intEncodeNo
            ' Reached when the DLL returns 0 without throwing, because F_GetFileEncodeNo reports
            ' that as success.
            Case 0
                ErrMessage = "ファイル検索やファイルアクセスに失敗しました。"
                Return False
            Case 2
                If ConvMode = 1 Then
                    Try
                        If CvtSjis2UnicodeFile(inFileName, outFileName) = False Then
                            ErrMessage = "ANSIからUnicodeへの変換に失敗しました。"
                            Return False
                        End If
                        Return True
                    Catch ex As Exception
                        ErrMessage = "ANSIからUnicodeへの変換に失敗しました。"
                        Return False
                    End Try
                ElseIf ConvMode = 2 Then
                    ' Copying leaves the output byte-identical, which gives the same ANSI result a
                    ' conversion would. F_CopyFile also fails when the copy is empty.
                    If CopyMode = True Then
                        If F_CopyFile(inFileName, outFileName, True) = False Then
                            ErrMessage = "ファイルがコピーできませんでした。"
                            Return False
                        End If
                        Return True
                    Else
                        ErrMessage = "ファイルがANSIです。"
                        Return False
                    End If
                Else
                    ErrMessage = "ファイルがANSIです。"
                    Return False
                End If
            ' These four classes all take the Unicode branches. That includes 6 when the UTF-8 and
            ' ANSI readings differed.
            Case 3, 4, 5, 6
                If ConvMode = 1 Then
                    ' The source is already Unicode, so mode 1 has nothing to convert. CopyMode
                    ' decides whether the caller gets a copy or an error.
                    If CopyMode = True Then
                        If F_CopyFile(inFileName, outFileName, True) = False Then
                            ErrMessage = "ファイルがコピーできませんでした。"
                            Return False
                        End If
                        Return True
                    Else
                        ErrMessage = "ファイルはUnicodeです。"
                        Return False
                    End If
                ElseIf ConvMode = 2 Then
                    Try
                        If CvtUnicode2SjisFile(inFileName, outFileName) = False Then
                            ErrMessage = "UnicodeからANSIへの変換に失敗しました。"
                            Return False
                        End If
                        Return True
                    Catch ex As Exception
                        ErrMessage = "UnicodeからANSIへの変換に失敗しました。"
                        Return False
                    End Try
                Else
                    Try
                        If CvtUnicodeS2UnicodeGFile(inFileName, outFileName) = False Then
                            ErrMessage = "UnicodeからUnicodeへの変換に失敗しました。"
                            Return False
                        End If
                        Return True
                    Catch ex As Exception
                        ErrMessage = "UnicodeからUnicodeへの変換に失敗しました。"
                        Return False
                    End Try
                End If
        End Select

    End Function

#End Region
#Region "■フォルダパス、ファイルパス関連"
    ''' <summary>
    ''' Environment.GetEnvironmentVariable returns Nothing rather than throwing when windir is
    ''' undefined. In that case WindowsPath is Nothing and True is returned, and the fallback below
    ''' runs only when reading the environment throws.
    ''' </summary>
    Public Function F_GetWindowsPath(ByVal DefFolder As String, ByRef WindowsPath As String) As Boolean
        'DefFolder :Windowsのパスが取得できなかった時のデフォルト設定値

        Try
            WindowsPath = Environment.GetEnvironmentVariable("windir")
            F_GetWindowsPath = True
        Catch ex As Exception
            ' An empty DefFolder means the caller gave no fallback, so a fixed Windows folder path
            ' is used instead.
            If DefFolder = "" Then
                WindowsPath = "C:\WINDOWS"
            Else
                WindowsPath = DefFolder
            End If
            F_GetWindowsPath = False
        End Try

    End Function

    ''' <summary>
    ''' Directory.CreateDirectory creates every missing parent level in one call. A folder that
    ''' already exists returns True without touching the disk.
    ''' </summary>
    Public Function F_MakeFolder(ByVal FolderName As String) As Boolean
        'FolderNmae:指定パスをつくる

        Try
            If F_ExistDirectory(FolderName) = False Then
                Directory.CreateDirectory(FolderName)
            End If
            Return True

        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns the user temp folder plus g_tmpNativeFolder, always ending in a backslash.
    ''' Path.GetTempPath already ends with a separator, so only one separator is added in between.
    ''' </summary>
    Public Function F_GetTempFolder(ByVal DefFolder As String, ByRef TempFolder As String) As Boolean

        'DefFolder :Tempフォルダが取得できなかった時のデフォルト設定値

        'Temp Directoryの取得
        Try
            TempFolder = Path.GetTempPath & g_tmpNativeFolder & "\"
            ' The result of F_MakeFolder is not checked. Only an exception here produces False and
            ' DefFolder, so a True return does not prove the folder exists.
            If F_ExistDirectory(TempFolder) = False Then
                F_MakeFolder(TempFolder)
            End If
            Return True

        Catch ex As Exception
            TempFolder = DefFolder
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Reserves a unique empty file inside this program's own temp folder and returns its full
    ''' path. On any exception TempFile becomes DefFile unchanged, and no file is created for it.
    ''' </summary>
    Public Function F_GetTempFile(ByVal DefFile As String, ByRef TempFile As String) As Boolean

        Dim tmpFileName As String
        Dim tmpDir As String

        'DefFile :Tempファイルが取得できなかった時のデフォルト設定値

        'Temp Directoryの取得
        Try
            ' Path.GetTempFileName creates a zero-byte file in the system temp folder. This is
            ' used only to borrow a unique name.
            TempFile = Path.GetTempFileName

            tmpFileName = TempFile
            tmpDir = ""
            F_GetTempFolder(g_DefaultTempPath, tmpDir)
            ' The borrowed name is moved into the folder from F_GetTempFolder. For example, a
            ' system name tmp1A2B.tmp becomes <temp>\<g_tmpNativeFolder>\tmp1A2B.tmp.
            TempFile = tmpDir & F_GetFileName(TempFile)

            ' Creating and closing the file leaves an empty placeholder so the name is taken.
            ' File.Create overwrites a same-named file if one is already there.
            File.Create(TempFile).Close()

            ' F_DeleteFile checks existence without the size test, so this zero-byte system file
            ' is really removed.
            F_DeleteFile(tmpFileName)
            Return True

        Catch ex As Exception
            ' Callers pass fixed names such as TempCheckInFile.text. After a failure every such
            ' call therefore gets the same path back.
            TempFile = DefFile
            Return False
        End Try

    End Function

#End Region
#Region "■レジストリの値の取得"
    ''' <summary>
    ''' Reads a value from a key under HKEY_LOCAL_MACHINE. If the key is missing, OpenSubKey returns
    ''' Nothing, the next line throws NullReferenceException, and DefValue is returned with False.
    ''' </summary>
    Public Function GetRegTableValue(ByVal rKeyName As String, ByVal rGetValueName As String, ByRef getValue As String, ByVal DefValue As String) As Boolean
        'rKeyname:取得するレジストリのフルパス
        'rGetValuename：取得するレジストリ名
        'getValue:取得した値を格納
        'DefValue デフォルトの値

        Try
            Dim hkml As RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(rKeyName)
            ' A missing value gives Nothing, and CStr turns it into an empty string with True
            ' returned. That is why callers also test for an empty result.
            getValue = CStr(hkml.GetValue(rGetValueName))
            hkml.Close()

            Return True
        Catch ex As NullReferenceException
            getValue = DefValue
            Return False
        End Try

    End Function
#End Region
#Region "■Active Perlへのパスを返す"
    ''' <summary>
    ''' Looks in three places in turn: the MPERL environment variable, then PATH entries containing
    ''' the MSWin32-x86-object folder name, then a fixed default. The default is returned with False
    ''' and is not checked for existence.
    ''' </summary>
    Public Function F_GetActivePerlPath(ByRef ActivePerlPath As String) As Boolean
        Dim DefPerlPath = "C:\Soldetro\ActivePerl\BIN\MSWin32-x86-object\JPERL.EXE"
        Dim liLoop As Integer
        Dim TempPath() As String

        Try
            ' Environ returns an empty string for an undefined variable. The candidate then
            ' becomes \JPERL.EXE, which is resolved against the root of the current drive.
            ActivePerlPath = Environ("MPERL") & "\JPERL.EXE"
            If F_ExistFile(ActivePerlPath, True) = True Then
                Return True
            Else
                ActivePerlPath = ""
                ' Unlike F_GetJPerlPath, quoted PATH entries are not unquoted here, so a quoted
                ' entry gives a candidate path that contains quote characters.
                TempPath = Split(Environ("path"), ";")

                For liLoop = 0 To UBound(TempPath)
                    If InStr(TempPath(liLoop), "MSWin32-x86-object") > 0 Then
                        ActivePerlPath = TempPath(liLoop) & "\jperl.exe"
                        If F_ExistFile(ActivePerlPath, True) = True Then
                            Return True
                        End If
                    End If
                Next
                ActivePerlPath = DefPerlPath
                Return False
            End If
        Catch ex As Exception
            ActivePerlPath = DefPerlPath
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Tries five sources in turn and returns on the first candidate that exists and is non-empty:
    ''' a registry value, a PATH key in soldetro.ini in the Windows folder, a Perl folder beside the
    ''' application folder, each PATH entry, and a fixed default.
    ''' </summary>
    Public Function F_GetJPerlPath(ByRef PerlPath As String) As Boolean
        Dim DefPerlPath = "C:\soldetro\Perl\bin\jperl.exe"
        Dim liLoop As Integer
        Dim TempPath() As String
        Dim wPath As String

        Try
            ' The stored folder must end with a backslash, because bin\JPerl.exe is appended
            ' directly. For example D:\Tools\Perl\ gives D:\Tools\Perl\bin\JPerl.exe, but
            ' D:\Tools\Perl gives D:\Tools\Perlbin\JPerl.exe.
            If GetRegTableValue("SOFTWARE\SOLDETRO\Shared", "JperlFullPath", PerlPath, "") = True AndAlso PerlPath <> "" Then
                PerlPath = PerlPath & "bin\JPerl.exe"
                If F_ExistFile(PerlPath, True) = True Then
                    Return True
                End If
            End If

            wPath = ""
            F_GetWindowsPath("", wPath)
            ' If F_GetWindowsPath left wPath as Nothing, the ini path becomes just \soldetro.ini.
            If F_GetIniFileValue(wPath & "\soldetro.ini", "PATH", "perl", "", PerlPath) = True AndAlso PerlPath <> "" Then
                PerlPath = PerlPath & "bin\JPerl.exe"
                If F_ExistFile(PerlPath, True) = True Then
                    Return True
                End If
            End If

            ' Directory.GetParent goes one level above the application folder. For example
            ' X:\App\Bin yields X:\App\Perl\bin\Jperl.exe.
            PerlPath = Directory.GetParent(Application.StartupPath).ToString & "\Perl\bin\Jperl.exe"
            If F_ExistFile(PerlPath, True) = True Then
                Return True
            End If

            TempPath = Split(Environ("path"), ";")

            For liLoop = 0 To UBound(TempPath)
                ' Entries wrapped in double quotes are unquoted before use. For example "D:\P x"
                ' (8 characters) becomes D:\P x. Entries of 3 characters or fewer are left as they
                ' are.
                If Left(TempPath(liLoop), 1) = Chr(34) And Right(TempPath(liLoop), 1) = Chr(34) And Len(TempPath(liLoop)) > 3 Then
                    TempPath(liLoop) = Mid(TempPath(liLoop), 2, Len(TempPath(liLoop)) - 2)
                End If
                ' An empty entry, from ;; or a trailing semicolon, produces the candidate
                ' \jperl.exe.
                PerlPath = TempPath(liLoop) & "\jperl.exe"
                If F_ExistFile(PerlPath, True) = True Then
                    Return True
                End If
            Next

            ' Unlike F_GetActivePerlPath, the fallback is checked for existence. PerlPath still
            ' holds it when False is returned.
            PerlPath = DefPerlPath
            If F_ExistFile(PerlPath, True) = True Then
                Return True
            End If
            Return False
        Catch ex As Exception
            PerlPath = DefPerlPath
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Uses the same search order as F_GetJPerlPath but with no ini step. The registry value must
    ''' also end with a backslash, because bin\perl5.8.8.exe is appended directly.
    ''' </summary>
    Public Function F_GetActivePerl588Path(ByRef PerlPath As String) As Boolean
        Dim DefPerlPath = "C:\Soldetro\MXP\xt_soft\perl\bin\perl5.8.8.exe"
        Dim liLoop As Integer
        Dim TempPath() As String

        Try
            If GetRegTableValue("Software\SOLDETRO\WordReplacer\Settings", "PerlPath", PerlPath, "") = True AndAlso PerlPath <> "" Then
                PerlPath = PerlPath & "bin\perl5.8.8.exe"
                If F_ExistFile(PerlPath, True) = True Then
                    Return True
                End If
            End If

            PerlPath = Directory.GetParent(Application.StartupPath).ToString & "\Perl\bin\perl5.8.8.exe"
            If F_ExistFile(PerlPath, True) = True Then
                Return True
            End If

            TempPath = Split(Environ("path"), ";")

            For liLoop = 0 To UBound(TempPath)
                If Left(TempPath(liLoop), 1) = Chr(34) And Right(TempPath(liLoop), 1) = Chr(34) And Len(TempPath(liLoop)) > 3 Then
                    TempPath(liLoop) = Mid(TempPath(liLoop), 2, Len(TempPath(liLoop)) - 2)
                End If
                PerlPath = TempPath(liLoop) & "\perl5.8.8.exe"
                If F_ExistFile(PerlPath, True) = True Then
                    Return True
                End If
            Next

            PerlPath = DefPerlPath
            If F_ExistFile(PerlPath, True) = True Then
                Return True
            End If
            Return False
        Catch ex As Exception
            PerlPath = DefPerlPath
            Return False
        End Try

    End Function

#End Region
#Region "■ファイル関連作業"
    ''' <summary>
    ''' With SizeMode True (the default), an existing zero-byte file counts as absent. For example,
    ''' a script run that leaves an empty output file is reported by callers as "output file not
    ''' created".
    ''' </summary>
    Public Function F_ExistFile(ByVal FileName As String, Optional ByVal SizeMode As Boolean = True) As Boolean

        Try
            ' File.Exists returns False for directories, invalid paths and empty strings instead
            ' of throwing.
            If File.Exists(FileName) = True Then    '指定されたファイルが存在する場合は、Trueを返す
                If SizeMode = False Then
                    Return True
                Else
                    If F_CheckFileSize(FileName) = False Then
                        Return False
                    Else
                        Return True
                    End If
                End If
            End If
        Catch ex As Exception
            Return False
        End Try
        Return False    'それ以外はFalse
    End Function

    ''' <summary>
    ''' Any failure, such as a missing file or denied access, counts as size zero, so the caller
    ''' sees False.
    ''' </summary>
    Public Function F_CheckFileSize(ByVal FullName As String) As Boolean
        Dim fi As System.IO.FileInfo
        Dim Bytesize As Long

        Try
            fi = New System.IO.FileInfo(FullName)
            Bytesize = fi.Length

            If Bytesize = 0 Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' The caller's string is not changed, because it was passed ByVal. An empty or invalid name
    ''' gives False.
    ''' </summary>
    Public Function F_ExistDirectory(ByVal FolderName As String) As Boolean
        Try
            If Right(FolderName, 1) <> "\" Then
                FolderName = FolderName & "\"
            End If

            If Directory.Exists(FolderName) = True Then    '指定されたフォルダが存在する場合、Trueを返す
                Return True
            End If
        Catch ex As Exception
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Success means the copy exists and is non-empty. Copying a zero-byte source therefore returns
    ''' False even though the copy was made. With overwrite False, an existing destination makes
    ''' File.Copy throw, which also gives False.
    ''' </summary>
    Public Function F_CopyFile(ByVal sourceFileName As String, ByVal destFileName As String, ByVal overwrite As Boolean) As Boolean

        Try
            File.Copy(sourceFileName, destFileName, overwrite)

            If F_ExistFile(destFileName, True) = False Then
                Return False
            End If
            Return True

        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Runs the script hidden and blocks until it exits. Shell with Wait True and no timeout
    ''' returns 0 once the process has ended, so the script's own exit code is never seen. Callers
    ''' instead judge success by their output files.
    ''' </summary>
    Public Function F_ExecutePerl(ByVal PerlPath As String, ByVal progName As String, ByVal argument As String, ByRef ErrMessage As String) As Boolean
        Dim s As Integer

        ErrMessage = ""
        ' The script must exist and be non-empty. A generated script file that is still empty is
        ' rejected here.
        If F_ExistFile(progName, True) = False Then
            ErrMessage = "プログラムが存在しません。"
            Return False
        End If
        ' PerlPath is inserted without quotes while progName is quoted. argument is appended as
        ' given, so each caller quotes its own parts.
        s = Shell(PerlPath & " " & Chr(34) & progName & Chr(34) & " " & argument, AppWinStyle.Hide, True)
        If s <> 0 Then
            ErrMessage = "実行に失敗しました。"
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Returns the short 8.3 form of a path, or the input unchanged if the short form cannot be
    ''' obtained. The flag below is True when the file already existed.
    ''' </summary>
    Public Function F_GetDosShortPathName(ByVal strLongPath As String) As String

        Try
            ' GetShortPathName only works on a path that exists. A missing file is created empty,
            ' queried and then deleted. Because the size test is on, an existing zero-byte file is
            ' also treated as missing and is deleted afterwards.
            Dim fileCreate As Boolean
            'NoExistの場合は一時的に作成する（消すけど）
            'でないとＮＧとなった。　なんだかなぁ。
            If F_ExistFile(strLongPath, True) = True Then
                fileCreate = True
            Else
                fileCreate = False
                File.Create(strLongPath).Close()
            End If

            Dim shortLen As Integer
            ' The buffer holds 80 characters. A short path of 95 characters makes the API return
            ' 96, the required size, and the long path is then kept.
            Dim shortPath As New System.Text.StringBuilder(80)

            ' On volumes without 8.3 name generation the API returns the long form, so callers get
            ' back their own path.
            shortLen = GetShortPathName(strLongPath, shortPath, shortPath.Capacity)

            If fileCreate = False Then
                F_DeleteFile(strLongPath)
            End If

            ' A return of 0 means the call failed. A value larger than the capacity means the
            ' buffer was too small.
            If shortLen = 0 Or shortLen > shortPath.Capacity Then
                Return strLongPath
            End If

            Return shortPath.ToString

        Catch ex As Exception
            ' For example, when the parent folder does not exist File.Create throws, and the
            ' original path is returned.
            Return strLongPath
        End Try

    End Function

    ''' <summary>
    ''' Runs a table-driven replacement in two steps. wordrep3.pl receives input, output, table, a
    ''' temporary path and the MultiLine flag, and writes a Perl program to that temporary path.
    ''' That generated program is then run with no arguments. The output must exist and be
    ''' non-empty.
    ''' </summary>
    Public Function F_WordRepExecutePerl(ByVal inFileName As String, ByVal outFileName As String, ByVal TableFileName As String, ByVal MultiLine As Boolean, ByRef ErrMessage As String) As Boolean
        Dim argument As String
        Dim tmpFile As String

        tmpFile = ""
        ' F_GetTempFile leaves an empty placeholder file. If wordrep3.pl writes nothing into it,
        ' the second F_ExecutePerl call rejects it as a missing program.
        If F_GetTempFile("", tmpFile) = False Then
            tmpFile = Application.StartupPath & "\wordRepsub.pl"
        End If

        ' The output file usually does not exist yet, so F_GetDosShortPathName briefly creates and
        ' deletes it to get its short name.
        inFileName = F_GetDosShortPathName(inFileName)
        outFileName = F_GetDosShortPathName(outFileName)
        TableFileName = F_GetDosShortPathName(TableFileName)

        ' MultiLine is concatenated as text, so the script receives "True" or "False".
        argument = String.Concat(Chr(34), inFileName, Chr(34), " ", Chr(34), outFileName, Chr(34), " ", Chr(34), TableFileName, Chr(34), " ", Chr(34), tmpFile, Chr(34), " ", Chr(34), MultiLine, Chr(34))

        ' The interpreter comes from g_PerlPath, not from a parameter. Both steps use it.
        If F_ExecutePerl(g_PerlPath, Application.StartupPath & "\wordrep3.pl", argument, ErrMessage) = False Then
            Return False
        End If

        If F_ExecutePerl(g_PerlPath, tmpFile, "", ErrMessage) = False Then
            Return False
        End If
        ' The temporary script is removed only when both steps succeed.
        Call F_DeleteFile(tmpFile)

        If F_ExistFile(outFileName, True) = False Then
            ErrMessage = "出力ファイルは作成されませんでした。"
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Returns True when the folder is absent afterwards. That includes a folder that never
    ''' existed.
    ''' </summary>
    Public Function F_DeleteDirectory(ByVal FolderName As String) As Boolean

        Try
            If F_ExistDirectory(FolderName) = True Then
                My.Computer.FileSystem.DeleteDirectory(FolderName, FileIO.DeleteDirectoryOption.DeleteAllContents)
            End If
            If F_ExistDirectory(FolderName) = False Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Opens FileName with its associated program and does not wait. It fails if the file is
    ''' missing or empty, no association is found, or the associated executable is missing or empty.
    ''' </summary>
    Public Function F_OpenFile(ByVal FileName As String) As Boolean
        Dim ProgName As String

        If F_ExistFile(FileName, True) = False Then
            Return False
        End If

        Try
            ProgName = ""
            If F_GetProgName(FileName, ProgName) = False Then
                Return False
            End If

            If F_ExistFile(ProgName, True) = False Then
                Return False
            End If
            ' Both paths are quoted so spaces survive. NormalFocus starts the program in front,
            ' and the call returns as soon as it is launched.
            Shell("""" & ProgName & """ """ & FileName & """", AppWinStyle.NormalFocus)

            Return True

        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' FindExecutable returns a value above 32 on success. Values of 32 or below are error codes,
    ''' and ProgName stays empty for them.
    ''' </summary>
    Public Function F_GetProgName(ByVal FileName As String, ByRef ProgName As String) As Boolean

        Try
            ProgName = ""

            If F_ExistFile(FileName, True) = False Then
                Return False
            End If

            Dim buf As New StringBuilder(255)

            Dim err As Integer = FindExecutable(FileName, Nothing, buf)
            If err > 32 Then
                ProgName = buf.ToString
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Maps the platform and major/minor version to a name. Any combination not listed stays
    ''' unknown and returns False. For example NT 6.1 has major 6 and minor 1, reaches Case Else,
    ''' and gives False.
    ''' </summary>
    Public Function F_GetOSVersion(ByRef windowsName As String) As Boolean

        Try
            'OSのバージョン情報 
            Dim os As System.OperatingSystem =
                System.Environment.OSVersion

            'OSの名前を表示する（おおよそ） 
            windowsName = "不明"
            Select Case os.Platform
                Case PlatformID.Win32Windows
                    '9x系
                    If os.Version.Major = 4 Then
                        '4.x 
                        Select Case os.Version.Minor
                            Case 0
                                windowsName = "Windows 95"
                            Case 10
                                windowsName = "Windows 98"
                            Case 90
                                windowsName = "Windows Me"
                        End Select
                    End If
                Case PlatformID.Win32NT
                    'NT系
                    If os.Version.Major = 4 Then
                        windowsName = "Windows NT 4.0"
                    ElseIf os.Version.Major = 5 Then
                        Select Case os.Version.Minor
                            Case 0
                                windowsName = "Windows 2000"
                            Case 1
                                windowsName = "Windows XP"
                            Case 2
                                windowsName = "Windows Server 2003"
                            Case Else
                        End Select
                    ElseIf os.Version.Major = 6 Then
                        Select Case os.Version.Minor
                            Case 0
                                windowsName = "Windows Vista"
                            Case Else
                        End Select
                    End If
                Case Else
            End Select

            If windowsName = "不明" Then
                Return False
            End If

            Return True

        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' The file is not checked. True only means Notepad was started; Shell throws if the program
    ''' cannot be launched.
    ''' </summary>
    Public Function F_OpenTextEditor(ByVal FileName As String) As Boolean

        Try
            Shell("notepad.exe " & Chr(34) & FileName & Chr(34), AppWinStyle.NormalFocus)
            Return True

        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Removes FileName and returns True when it is gone or only a zero-byte file remains. A
    ''' missing file also gives True, because the final check uses the size test.
    ''' </summary>
    Public Function F_DeleteFile(ByVal FileName As String, Optional ByVal readunlock As Boolean = True) As Boolean

        '読み取り専用であればOFFにする
        Try
            ' The size test is off here so that empty placeholder files, like those from
            ' F_GetTempFile, are deleted too.
            If F_ExistFile(FileName, False) = True Then
                If readunlock Then
                    ' F_SetFileNormal requires a non-empty file. A zero-byte read-only file keeps
                    ' its flag, DeleteFile then throws, and False is returned.
                    Call F_SetFileNormal(FileName, 1)
                End If
                My.Computer.FileSystem.DeleteFile(FileName)
            End If
            If F_ExistFile(FileName, True) = False Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' FLG 1 requires a non-empty file and FLG 2 an existing folder. Any other FLG value skips both
    ''' checks and goes straight to the attribute calls.
    ''' </summary>
    Public Function F_SetFileNormal(ByVal FileName As String, ByVal FLG As Integer) As Boolean
        ' FLG·· 1:file,  2: Directory
        Dim fa As FileAttributes

        If FileName = "" Then
            Return False
        End If
        If FLG = 1 And F_ExistFile(FileName, True) = False Then
            Return False
        End If
        If FLG = 2 And F_ExistDirectory(FileName) = False Then
            Return False
        End If

        '読み取り専用であればOFFにする
        Try
            fa = File.GetAttributes(FileName)
            ' Xor clears only the ReadOnly bit, which is known to be set here. For example
            ' ReadOnly|Archive (1|32 = 33) becomes Archive (32).
            If (fa And FileAttributes.ReadOnly) > 0 Then
                File.SetAttributes(FileName, fa Xor FileAttributes.ReadOnly)
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' NewFileName must be a bare name. RenameFile throws when it contains a path or the target
    ''' already exists, and both cases return False.
    ''' </summary>
    Public Function F_ReNameFile(ByVal FileName As String, ByVal NewFileName As String) As Boolean
        If FileName = "" Or NewFileName = "" Then
            Return False
        End If
        Try
            My.Computer.FileSystem.RenameFile(FileName, NewFileName)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns the part after the last separator. A path ending in a backslash gives an empty
    ''' string, and paths with invalid characters also give an empty string.
    ''' </summary>
    Public Function F_GetFileName(ByVal filename As String) As String
        '■■　使用PG 　■■
        'pickup3addPC2.pl

        If filename = "" Then
            Return ""
        End If

        Try
            Return System.IO.Path.GetFileName(filename)
        Catch ex As Exception
            Return ""
        End Try

    End Function

    Public Function F_GetFileNameWithOutE(ByVal FileName As String) As String
        'Fileから拡張子を除いた部分を返す

        If FileName = "" Then
            Return ""
        End If

        Try
            Return System.IO.Path.GetFileNameWithoutExtension(FileName)
        Catch ex As Exception
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Appends WriteText plus CRLF in the system ANSI code page, opening and closing the file on
    ''' every call. Because OutFile is ByRef, an empty name is replaced by a new temp file path that
    ''' the caller receives.
    ''' </summary>
    Public Function F_WriteFile(ByRef OutFile As String, ByVal WriteText As String) As Boolean
        'テキストファイルに書き込む

        Try
            ' A missing or empty file is created first. F_MakeFile also creates any missing parent
            ' folder, which StreamWriter would not do.
            If F_ExistFile(OutFile, True) = False Then
                If OutFile = "" Then
                    F_GetTempFile(g_DefaultTempPath & "TempFile.text", OutFile)
                Else
                    F_MakeFile(OutFile)
                End If
            End If

            Dim sr As New StreamWriter(OutFile, True, System.Text.Encoding.Default)
            sr.Write(WriteText & vbCrLf)
            sr.Close()
            Return True

        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' The result has no trailing separator. For a root such as C:\ the result is Nothing, and
    ''' F_SetFileNameAdd handles that case.
    ''' </summary>
    Public Function F_GetFolderPath(ByVal FileName As String) As String

        'Fileを含むフォルダパスを返す
        If FileName = "" Then
            Return ""
        End If

        Try
            Return System.IO.Path.GetDirectoryName(FileName)
        Catch ex As Exception
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' With Pireod False the leading dot is dropped through Mid. For example a.TXT gives .TXT or
    ''' TXT, and a name without an extension gives an empty string either way.
    ''' </summary>
    Public Function F_GetFileExtension(ByVal FileName As String, Optional ByVal Pireod As Boolean = True) As String
        'ファイルの拡張子を返す
        Dim retValue As String = ""

        If FileName = "" Then
            Return ""
        End If

        Try
            retValue = System.IO.Path.GetExtension(FileName)

            If Pireod = False Then
                retValue = Mid(retValue, 2)
            End If
            Return retValue

        Catch ex As Exception
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' GetPathRoot returns C:\ or \\server\share, or an empty string for a relative path. A
    ''' relative path therefore yields False.
    ''' </summary>
    Public Function F_GetDriveExistence(ByVal PathName As String) As Boolean
        'pathを元にドライブの存在を確認

        If PathName = "" Then
            Return False
        End If

        Try
            Dim RootPath As String = System.IO.Path.GetPathRoot(PathName)
            If System.IO.Directory.Exists(RootPath) Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Appends descendants of folderName depth-first to the caller's list without clearing it.
    ''' folderName itself is not added. The recursive call always passes EnMode True, so levels
    ''' below the first always end in a backslash: with EnMode False, root\A is listed as root\A and
    ''' root\A\B as root\A\B\.
    ''' </summary>
    Public Function F_GetSubfolders(ByVal folderName As String, ByRef subFolders As ArrayList, Optional ByVal EnMode As Boolean = True, Optional ByVal RepeatMode As Boolean = True) As Boolean
        '自身を含めサブフォルダをすべて整理し返す
        '引数
        'folderName      取得したいフォルダ
        'subFolders      取得したサブフォルダをいれる
        '(オプション)
        'EnMode    Trueの場合、返り値の最後にパス区切り文字をつけます。
        'RepeatMode  繰り返し取得したいかどうか
        '戻り値
        '成功したかどうか

        Try
            Dim dirName As String

            For Each dirName In IO.Directory.GetDirectories(folderName)
                'ディレクトリ名が返される
                If EnMode Then
                    dirName = dirName & "\"
                End If
                subFolders.Add(dirName)
                If RepeatMode Then
                    If EnMode = False Then
                        dirName = dirName & "\"
                    End If
                    ' The recursive result is ignored. A failure deeper down ends only that
                    ' branch, and this level still returns True.
                    F_GetSubfolders(dirName, subFolders, True, True)
                End If
            Next

            Return True

        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Lists files matching any of the /-separated patterns in InFolderName and all of its
    ''' subfolders, without duplicates, sorted. ReturnArray is cleared and then replaced by a new
    ''' list. GetFiles patterns with a three-character extension also match longer ones, so *.htm
    ''' also finds .html.
    ''' </summary>
    Public Function F_GetFolderInFile(ByVal InFolderName As String, ByVal Extension As String, ByRef ReturnArray As ArrayList) As Boolean
        'ReturnArray()に結果が返る
        'InFolderName：開始フォルダ
        'Extension：拡張子指定(複数は"/"で区切る)
        Dim FileList As New ArrayList
        Dim FolderList As New ArrayList
        Dim FilePath As String

        Dim icnt As Integer
        Dim ipnt As Integer
        Dim folcnt As Integer
        Dim fileKeep As Boolean
        Dim extList() As String
        Dim foundFile As String
        ' ファイル一覧の取得
        Try
            'Arrayの初期化
            ReturnArray.Clear()
            FileList.Clear()
            FolderList.Clear()

            extList = Extension.Split("/"c)

            For icnt = 0 To UBound(extList)
                ' An empty pattern ends the search at once and returns the unsorted list. For
                ' example *.txt/ returns only the top-level .txt files, and subfolders are never
                ' searched.
                If extList(icnt) = "" Then
                    ReturnArray = FileList
                    Return True
                End If

                For Each foundFile In Directory.GetFiles(InFolderName, extList(icnt))
                    'ファイル名が返される
                    FilePath = foundFile
                    fileKeep = True
                    For ipnt = 0 To FileList.Count - 1         '拡張子ごとに重複がないかチェック
                        If FileList.Item(ipnt) = FilePath Then
                            fileKeep = False
                        End If
                    Next
                    If fileKeep = True Then
                        FileList.Add(FilePath)
                    End If
                Next
            Next
            '↑↓眠気との闘いの果てに・・・（06・09・08）
            F_GetSubfolders(InFolderName, FolderList)
            ' Subfolders are searched only after every pattern has run on the top folder, so the
            ' order before sorting is top folder first.
            For folcnt = 0 To FolderList.Count - 1
                For icnt = 0 To UBound(extList)

                    If extList(icnt) = "" Then
                        ReturnArray = FileList
                        Return True
                    End If

                    For Each foundFile In Directory.GetFiles(FolderList.Item(folcnt), extList(icnt))
                        'ファイル名が返される
                        FilePath = foundFile
                        fileKeep = True
                        For ipnt = 0 To FileList.Count - 1         '拡張子ごとに重複がないかチェック
                            If FileList.Item(ipnt) = FilePath Then
                                fileKeep = False
                            End If
                        Next
                        If fileKeep = True Then
                            FileList.Add(FilePath)
                        End If
                    Next
                Next
            Next

            ' Only a search that runs to completion is sorted. The early returns on an empty
            ' pattern skip this step.
            FileList.Sort()
            ReturnArray = FileList

            Return True

        Catch ex As Exception
            ' If the exception came after the replacement above, this clears the new list, not the
            ' caller's original one.
            ReturnArray.Clear()
            Return False
        End Try

    End Function

#End Region
#Region "○その他の処理"
    ''' <summary>
    ''' Writes a fixed multi-line sample of kana and full- and half-width Latin letters in the
    ''' system ANSI code page, overwriting FileName. The table checks use it as the input text that
    ''' trial replacements run on.
    ''' </summary>
    Public Function F_MakeTestInFile(ByVal FileName As String) As Boolean
        Dim s As System.IO.StreamWriter

        Try
            s = New StreamWriter(FileName, False, System.Text.Encoding.Default)

            s.Write("あいうえおかきくけこさしすせそたちつてとなにぬねのはひふへほまみむめもやゆよらりるれろわをん" & vbCrLf)
            s.Write("アイウエオカキクケコサシスセソタチツテトナニヌネノハヒフヘホマミムメモヤユヨラリルレロワヲン" & vbCrLf)
            s.Write("ＡＢＣＤＥＦＧＨＩＪＫＬＭＮＯＰＱＲＳＴＵＶＷＸＹＺ" & vbCrLf)
            s.Write("ａｂｃｄｅｆｇｈｉｊｋｌｍｎｏｐｑｒｓｔｕｖｗｘｙｚ" & vbCrLf)
            s.Write("ABCDEFGHIJKLMNOPQRSTUVWXYZ" & vbCrLf)
            s.Write("abcdefghijklmnopqrstuvwxyz")

            s.Close()

            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Tests each rule line of a table on its own through F_WordRepExecutePerl. Every failing line
    ''' is recorded in KekkaFile as an ini entry: section is the table file name, key is the line
    ''' number, value is the line text. The return value is the count of failing lines, or 0 when
    ''' the table copy cannot be read.
    ''' </summary>
    Public Function F_CheckTable(ByRef KekkaFile As String, ByVal TableFile As String, ByVal TempDefaultFolder As String, Optional ByVal AddTitle As Boolean = False) As Long
        '戻り値…エラーの数あるいはマイナス（ステップ数）
        '変換テーブルの変換方法をチェック
        Dim Temp1 As String
        Dim ErrLineNo As String
        Dim sr As System.IO.StreamReader
        Dim TempLine As Long
        Dim ErrCnt As Long
        Dim ErrMessage As String
        Dim TempDefFile As String
        Dim TempInFile As String
        Dim TempOutFile As String
        Dim TempPerlFile As String

        'テンポラリファイル名取得
        ErrMessage = ""
        TempInFile = ""
        TempOutFile = ""
        TempDefFile = ""
        TempPerlFile = ""
        ' All temporary names come from F_GetTempFile. If that fails, each call falls back to its
        ' own fixed name inside TempDefaultFolder.
        F_GetTempFile(TempDefaultFolder & "TempCheckInFile.text", TempInFile)
        F_GetTempFile(TempDefaultFolder & "TempCheckTableFile.text", TempDefFile)
        F_GetTempFile(TempDefaultFolder & "TempCheckTableFile.text", TempPerlFile)

        'チェック用入力ファイル作成
        F_MakeTestInFile(TempInFile)

        'タイトル表示
        If AddTitle = True Then
            Try
                ' The header is written as plain appended text. The error entries are added later
                ' through the ini API, which places its sections after this text in the same file.
                F_WriteFile(KekkaFile, "■" & Today() & " " & TimeOfDay() & " のチェック結果")
                F_WriteFile(KekkaFile, "[変換テーブル名]")
                F_WriteFile(KekkaFile, "エラー位置=エラー内容")
                F_WriteFile(KekkaFile, "-----------------------------------------------------------")
            Catch ex As Exception
            End Try
        End If

        'ファイル名取得
        Temp1 = TableFile
        'コードの変換
        Call F_CodeConvert(TableFile, TempDefFile, 2, True, ErrMessage)
        ' The table is reduced to its bare file name so it can serve as the ini section name. If
        ' the ANSI conversion above failed, TempDefFile is still the empty placeholder, the loop
        ' reads nothing, and 0 is returned.
        TableFile = F_GetFileName(TableFile)

        Try
            'テンポラリファイルを開き、差し替え処理
            sr = New StreamReader(TempDefFile, System.Text.Encoding.Default)
            Temp1 = sr.ReadLine

            Try
                Do While Temp1 IsNot Nothing
                    ' Blank and # lines are counted too, so the recorded line numbers match the
                    ' table as seen in an editor.
                    TempLine += 1
                    ErrLineNo = CStr(TempLine)

                    '空白行はとばす
                    'コメント行もとばす
                    If Temp1 <> "" And Left(Temp1, 1) <> "#" Then
                        ' F_WriteFile appends, and the file is deleted at the end of each pass.
                        ' Each run therefore sees exactly one rule line.
                        Call F_WriteFile(TempPerlFile, Temp1)

                        Call F_GetTempFile(TempDefaultFolder & "TempCheckOutFile.text", TempOutFile)
                        If F_WordRepExecutePerl(TempInFile, TempOutFile, TempPerlFile, False, ErrMessage) = False Then
                            Call F_WriteIniFileValue(KekkaFile, TableFile, ErrLineNo, Temp1)
                            ErrCnt += 1
                        End If
                    End If

                    '根本的な間違い以外はとりあえずスルーしていく(Post2007/11/12)
                    Call F_DeleteFile(TempPerlFile)
                    Call F_DeleteFile(TempOutFile)

                    Temp1 = sr.ReadLine
                Loop
            Catch ex As Exception
            Finally
                sr.Close()
            End Try

        Catch ex As Exception
        End Try

        Return ErrCnt

    End Function

    ''' <summary>
    ''' Checks a table like F_CheckTable but with a generated Perl test script and a progress form.
    ''' Tables over 100 lines are tried 100 lines at a time, and lines are retried one by one only
    ''' for a block that fails. The return value is the error count, or -1 if reading the table or
    ''' any test throws.
    ''' </summary>
    Public Function F_CheckTable2(ByRef KekkaFile As String, ByVal TableFile As String, ByVal TempDefaultFolder As String, ByRef frmProgBar As frmProgress,
                                                    Optional ByVal AddTitle As Boolean = False) As Long
        'ステップバー対応版(2009.04)
        '戻り値…エラーの数あるいはマイナス（ステップ数）
        '変換テーブルの変換方法をチェック
        Dim Temp1 As String
        Dim sr As System.IO.StreamReader
        Dim TempLine As Long
        Dim ErrCnt As Long
        Dim ErrMessage As String
        Dim TempDefFile As String
        Dim TempInFile As String
        Dim TempOutFile As String
        Dim TempPerlFile As String
        Dim TempStep2No As Long
        Dim tmpAllLine() As String
        Dim tmpBool As Boolean
        Dim StepCnt As Long
        Dim errmsg As String
        'テンポラリファイル名取得
        ErrMessage = ""
        TempInFile = ""
        TempOutFile = ""
        TempDefFile = ""
        TempPerlFile = ""
        errmsg = ""
        F_GetTempFile(TempDefaultFolder & "TempCheckInFile.text", TempInFile)
        F_GetTempFile(TempDefaultFolder & "TempCheckPerlFile.text", TempPerlFile)
        F_GetTempFile(TempDefaultFolder & "TempCheckTableFile.text", TempDefFile)
        F_GetTempFile(TempDefaultFolder & "TempCheckOutFile.text", TempOutFile)

        'チェック用入力ファイル作成
        F_MakeTestInFile(TempInFile)

        'タイトル表示
        If AddTitle = True Then
            F_WriteFile(KekkaFile, "■" & Today() & " " & TimeOfDay() & " のチェック結果")
            F_WriteFile(KekkaFile, "[変換テーブル名]")
            F_WriteFile(KekkaFile, "エラー位置=エラー内容")
            F_WriteFile(KekkaFile, "-----------------------------------------------------------")
        End If

        'ファイル名取得
        Temp1 = TableFile
        'コードの変換
        Call F_CodeConvert(TableFile, TempDefFile, 2, True, ErrMessage)
        TableFile = F_GetFileName(TableFile)

        StepCnt = 0
        ' The line count is taken from the original table, not from the ANSI copy. tmpAllLine uses
        ' indexes 1 to StepCnt, and index 0 is unused.
        Call F_GetFileLines(Temp1, StepCnt)

        '空の配列である変数
        ReDim tmpAllLine(StepCnt)

        Try
            'テンポラリファイルを開き、差し替え処理
            sr = New StreamReader(TempDefFile, System.Text.Encoding.Default)
            Temp1 = sr.ReadLine

            Do While Temp1 IsNot Nothing
                TempLine += 1
                ' If the copy has more lines than StepCnt, this index goes out of range and the
                ' Catch returns -1.
                tmpAllLine(TempLine) = Temp1
                Temp1 = sr.ReadLine
            Loop
            sr.Close()
        Catch ex As Exception
            Return -1
        End Try

        With frmProgBar
            .ProgBar.Maximum = CInt(StepCnt)
            .ProgBar.Step = 1
            .ProgBar.Value = 1
            ' DoEvents lets the form repaint before each blocking script run. The half-second
            ' pause happens once, before the first line.
            Application.DoEvents()
            Thread.Sleep(500)   '0.5秒
            ' The loop variable is advanced by 99 inside the body, and Next adds 1. With 250 lines
            ' the blocks start at 1, 101 and 201; the last block is cut to 250 by F_MakeTestFile.
            ' The progress bar jumps by 100 lines at a time.
            For TempLine = 1 To StepCnt
                .ProgBar.Value = CInt(TempLine)
                .Label_InFile.Text = "チェック中の行：［" & TempLine & "／" & StepCnt & "］"
                Application.DoEvents()
                If StepCnt > 100 Then

                    tmpBool = False
                    Try
                        ' A False from F_MakeTestFile leaves tmpBool True, so the whole block is
                        ' retested line by line. That happens, for example, when a rule line has
                        ' no ／ or tab separator.
                        If F_MakeTestFile(TempPerlFile, TempLine, TempLine + 99, tmpAllLine) Then
                            ' The old output is deleted so that the existence test below reflects
                            ' only this run.
                            F_DeleteFile(TempOutFile)
                            If F_ExecutePerl(g_PerlPath, TempPerlFile, """" & TempInFile & """" & " " & """" & TempOutFile & """", errmsg) Then
                                ' F_ExecutePerl succeeds whenever the process ends, so a non-empty
                                ' output is the only sign that the Perl source compiled and ran
                                ' over the sample text.
                                If F_ExistFile(TempOutFile) Then
                                    TempLine = TempLine + 99  '100行エラーがなければすすめる
                                    GoTo PerlChecked
                                Else
                                    'エラーの有無が確認できないから行い
                                    tmpBool = True
                                    GoTo PerlChecked
                                End If
                            Else
                                'エラーの有無が確認できないから行い
                                tmpBool = True
                                GoTo PerlChecked
                            End If
                        Else
                            'エラーの有無が確認できないから行い
                            tmpBool = True
                        End If
                    Catch ex As Exception
                        Return -1
                    End Try
PerlChecked:
                    If tmpBool Then
                        Try
                            ' Each line of the block is rebuilt alone. A line whose script cannot
                            ' be built is neither counted nor recorded. Blank and # lines produce
                            ' an empty REPSUB, which passes.
                            For TempStep2No = TempLine To TempLine + 99
                                ' The last block may end before TempLine + 99, so lines past the
                                ' table end are not tested.
                                If StepCnt < TempStep2No Then Exit For
                                If F_MakeTestFile(TempPerlFile, TempStep2No, TempStep2No, tmpAllLine) Then
                                    F_DeleteFile(TempOutFile)
                                    If F_ExecutePerl(g_PerlPath, TempPerlFile, """" & TempInFile & """" & " " & """" & TempOutFile & """", errmsg) Then
                                        If Not F_ExistFile(TempOutFile) Then
                                            Call F_WriteIniFileValue(KekkaFile, TableFile, CStr(TempStep2No), tmpAllLine(TempStep2No))
                                            ErrCnt += 1
                                        End If
                                    Else
                                        Call F_WriteIniFileValue(KekkaFile, TableFile, CStr(TempStep2No), tmpAllLine(TempStep2No))
                                        ErrCnt += 1
                                    End If
                                End If
                            Next
                            ' This is the same +99 as the passing-block path, so Next moves to the
                            ' first line of the following block.
                            TempLine = TempLine + 99

                        Catch ex As Exception
                            Return -1
                        End Try
                    End If

                Else

                    Try
                        ' A table of 100 lines or fewer is tested one line per script run.
                        If F_MakeTestFile(TempPerlFile, TempLine, TempLine, tmpAllLine) Then
                            F_DeleteFile(TempOutFile)
                            If F_ExecutePerl(g_PerlPath, TempPerlFile, """" & TempInFile & """" & " " & """" & TempOutFile & """", errmsg) Then
                                If Not F_ExistFile(TempOutFile) Then
                                    Call F_WriteIniFileValue(KekkaFile, TableFile, CStr(TempLine), tmpAllLine(TempLine))
                                    ErrCnt += 1
                                End If
                            Else
                                Call F_WriteIniFileValue(KekkaFile, TableFile, CStr(TempLine), tmpAllLine(TempLine))
                                ErrCnt += 1
                            End If
                        End If

                    Catch ex As Exception
                        Return -1
                    End Try
                End If
            Next TempLine

        End With

        Return ErrCnt

    End Function

    ''' <summary>
    ''' Same algorithm as F_CheckTable2, block tests of 100 lines with line-by-line retries, but
    ''' without the progress form and its pauses. It returns the error count, or -1 when reading or
    ''' testing throws.
    ''' </summary>
    Public Function F_CheckTable3(ByRef KekkaFile As String, ByVal TableFile As String, ByVal TempDefaultFolder As String, Optional ByVal AddTitle As Boolean = False) As Long
        'ブロック変換対応版(2009.04)
        '戻り値…エラーの数あるいはマイナス（ステップ数）
        '変換テーブルの変換方法をチェック
        Dim Temp1 As String
        Dim sr As System.IO.StreamReader
        Dim TempLine As Long
        Dim ErrCnt As Long
        Dim ErrMessage As String
        Dim TempDefFile As String
        Dim TempInFile As String
        Dim TempOutFile As String
        Dim TempPerlFile As String
        Dim TempStep2No As Long
        Dim tmpAllLine() As String
        Dim tmpBool As Boolean
        Dim StepCnt As Long
        Dim errmsg As String
        'テンポラリファイル名取得
        ErrMessage = ""
        TempInFile = ""
        TempOutFile = ""
        TempDefFile = ""
        TempPerlFile = ""
        errmsg = ""
        F_GetTempFile(TempDefaultFolder & "TempCheckInFile.text", TempInFile)
        F_GetTempFile(TempDefaultFolder & "TempCheckPerlFile.text", TempPerlFile)
        F_GetTempFile(TempDefaultFolder & "TempCheckTableFile.text", TempDefFile)
        F_GetTempFile(TempDefaultFolder & "TempCheckOutFile.text", TempOutFile)

        'チェック用入力ファイル作成
        F_MakeTestInFile(TempInFile)

        'タイトル表示
        If AddTitle = True Then
            F_WriteFile(KekkaFile, "■" & Today() & " " & TimeOfDay() & " のチェック結果")
            F_WriteFile(KekkaFile, "[変換テーブル名]")
            F_WriteFile(KekkaFile, "エラー位置=エラー内容")
            F_WriteFile(KekkaFile, "-----------------------------------------------------------")
        End If

        'ファイル名取得
        Temp1 = TableFile
        'コードの変換
        Call F_CodeConvert(TableFile, TempDefFile, 2, True, ErrMessage)
        TableFile = F_GetFileName(TableFile)

        StepCnt = 0
        ' As in F_CheckTable2, the count comes from the original table file, and the array is
        ' filled from the ANSI copy starting at index 1.
        Call F_GetFileLines(Temp1, StepCnt)

        '空の配列である変数
        ReDim tmpAllLine(StepCnt)

        Try
            'テンポラリファイルを開き、差し替え処理
            sr = New StreamReader(TempDefFile, System.Text.Encoding.Default)
            Temp1 = sr.ReadLine

            Do While Temp1 IsNot Nothing
                TempLine += 1
                tmpAllLine(TempLine) = Temp1
                Temp1 = sr.ReadLine
            Loop
            sr.Close()
        Catch ex As Exception
            Return -1
        End Try

        ' TempLine is advanced by 99 inside the loop, so with more than 100 lines each pass covers
        ' one 100-line block.
        For TempLine = 1 To StepCnt
            If StepCnt > 100 Then

                tmpBool = False
                Try
                    If F_MakeTestFile(TempPerlFile, TempLine, TempLine + 99, tmpAllLine) Then
                        F_DeleteFile(TempOutFile)
                        If F_ExecutePerl(g_PerlPath, TempPerlFile, """" & TempInFile & """" & " " & """" & TempOutFile & """", errmsg) Then
                            If F_ExistFile(TempOutFile) Then
                                ' A non-empty output from the block script means all lines in the
                                ' block pass, so the whole block is skipped.
                                TempLine = TempLine + 99  '100行エラーがなければすすめる
                                GoTo PerlChecked
                            Else
                                'エラーの有無が確認できないから行い
                                tmpBool = True
                                GoTo PerlChecked
                            End If
                        Else
                            'エラーの有無が確認できないから行い
                            tmpBool = True
                            GoTo PerlChecked
                        End If
                    Else
                        'エラーの有無が確認できないから行い
                        tmpBool = True
                    End If
                Catch ex As Exception
                    Return -1
                End Try
PerlChecked:
                If tmpBool Then
                    Try
                        ' Each line of a failed block is run alone. Only lines whose script runs
                        ' but gives no output, or whose run fails, are counted.
                        For TempStep2No = TempLine To TempLine + 99
                            If StepCnt < TempStep2No Then Exit For
                            If F_MakeTestFile(TempPerlFile, TempStep2No, TempStep2No, tmpAllLine) Then
                                F_DeleteFile(TempOutFile)
                                If F_ExecutePerl(g_PerlPath, TempPerlFile, """" & TempInFile & """" & " " & """" & TempOutFile & """", errmsg) Then
                                    If Not F_ExistFile(TempOutFile) Then
                                        Call F_WriteIniFileValue(KekkaFile, TableFile, CStr(TempStep2No), tmpAllLine(TempStep2No))
                                        ErrCnt += 1
                                    End If
                                Else
                                    Call F_WriteIniFileValue(KekkaFile, TableFile, CStr(TempStep2No), tmpAllLine(TempStep2No))
                                    ErrCnt += 1
                                End If
                            End If
                        Next
                        TempLine = TempLine + 99

                    Catch ex As Exception
                        Return -1
                    End Try
                End If

            Else

                Try
                    ' Small tables are tested one line per run. A line without a separator makes
                    ' F_MakeTestFile return False and is not reported.
                    If F_MakeTestFile(TempPerlFile, TempLine, TempLine, tmpAllLine) Then
                        F_DeleteFile(TempOutFile)
                        If F_ExecutePerl(g_PerlPath, TempPerlFile, """" & TempInFile & """" & " " & """" & TempOutFile & """", errmsg) Then
                            If Not F_ExistFile(TempOutFile) Then
                                Call F_WriteIniFileValue(KekkaFile, TableFile, CStr(TempLine), tmpAllLine(TempLine))
                                ErrCnt += 1
                            End If
                        Else
                            Call F_WriteIniFileValue(KekkaFile, TableFile, CStr(TempLine), tmpAllLine(TempLine))
                            ErrCnt += 1
                        End If
                    End If

                Catch ex As Exception
                    Return -1
                End Try
            End If
        Next TempLine

        Return ErrCnt

    End Function

    ''' <summary>
    ''' Counts lines using a copy in this program's temp folder, opened for appending through
    ''' Scripting.FileSystemObject. The stream's Line property at end of file is one more than the
    ''' number of line breaks, so text ending with a line break counts one extra and an empty file
    ''' counts 1.
    ''' </summary>
    Public Function F_GetFileLines(ByVal FileName As String, ByRef MaxLine As Long) As Boolean
        'ファイルの行数を返す
        Const ForAppending = 8
        Dim InputOutput As Long
        Dim objCode2, objCode
        Dim TempFile As String

        MaxLine = 0
        Try
            TempFile = ""
            F_GetTempFolder(g_DefaultTempPath, TempFile)
            TempFile = TempFile & F_GetFileName(FileName)
            ' The copy overwrites any same-named file in the temp folder and is left there
            ' afterwards. Read-only is cleared because appending mode needs write access.
            F_CopyFile(FileName, TempFile, True)
            FileName = TempFile
            F_SetFileNormal(FileName, 1)

            ' ForAppending (8) places the stream at the end without reading the text, so Line
            ' gives the last line number directly.
            InputOutput = ForAppending
            objCode = CreateObject("Scripting.FileSystemObject")
            objCode2 = objCode.OpenTextFile(FileName, InputOutput)
            MaxLine = objCode2.Line
            objCode2.Close()
            objCode = Nothing
            objCode2 = Nothing
        Catch ex As Exception
            MaxLine = 0
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Keeps a list of at most five entries with the newest last. For example, using c on
    ''' [a,b,c,d,e] gives [a,b,d,e,c]. Using f then gives [a,b,d,e,c,f], and a is dropped from the
    ''' front.
    ''' </summary>
    Public Function F_UsedFile(ByVal FileName As String, ByRef UsedFileList As ArrayList) As Boolean
        '総合の中で使用した最新の5つのファイルをList化
        '最新のものが後ろに来る
        Dim ipnt As Integer

        Try
            ' Only the first match is removed, which is enough because the list never holds the
            ' same entry twice.
            For ipnt = 0 To UsedFileList.Count - 1
                If FileName = UsedFileList(ipnt) Then
                    UsedFileList.RemoveAt(ipnt)
                    Exit For
                End If
            Next

            UsedFileList.Add(FileName)

            If UsedFileList.Count > 5 Then
                UsedFileList.RemoveAt(0)
            End If

            Return True

        Catch ex As Exception
            Return False
        End Try

    End Function

    '使用中ファイルのメニュー表示：新しい順（1番目がUsedFileListの最後）、ファイルのない項目は隠す。
    'My.Settings.UseFile1～5もメニューと同じにする
    Public Sub F_SetUsedFileMenu(ByVal Menus() As ToolStripMenuItem, ByVal Separator As ToolStripSeparator, ByVal UsedFileList As ArrayList)
        ' Menus must have at least five items, and settings UseFile1 to UseFile5 must exist or the
        ' My.Settings indexer throws. Settings are assigned here but not saved.
        Dim i As Integer

        ' Menu i shows list entry Count-1-i, so the newest entry comes first. For example [a,b,c]
        ' fills the menus with c, b, a and leaves items 4 and 5 empty and hidden.
        For i = 0 To 4
            If i < UsedFileList.Count Then
                Menus(i).Text = UsedFileList(UsedFileList.Count - 1 - i)
            Else
                Menus(i).Text = ""
            End If
            Menus(i).Visible = (Menus(i).Text <> "")
            My.Settings("UseFile" & (i + 1)) = Menus(i).Text
        Next i
        Separator.Visible = (UsedFileList.Count > 0)
    End Sub

    ''' <summary>
    ''' Maps each input path to the same relative path under OutFolder by removing InFolder text
    ''' from it. Replace removes every occurrence, not only a leading one. With InFolder C:\in and
    ''' OutFolder D:\out, C:\in\sub\x.txt becomes D:\out\sub\x.txt.
    ''' </summary>
    Public Function F_SetFolderOutFile(ByVal InFolder As String, ByVal inFileList As ArrayList, ByVal OutFolder As String) As ArrayList
        Dim tmpText As String
        Dim OutFileList As New ArrayList
        Dim icnt As Integer

        OutFileList.Clear()

        Try
            For icnt = 0 To inFileList.Count - 1
                tmpText = ""
                tmpText = Replace(inFileList(icnt), InFolder, "")
                OutFileList.Add(OutFolder & tmpText)
            Next
            Return OutFileList
        Catch ex As Exception
            ' On an exception the list built so far is returned, so the result may be shorter than
            ' inFileList.
            Return OutFileList
        End Try

    End Function

    ''' <summary>
    ''' Accepts only text that survives an Integer round trip. 12 passes. 012 gives "12" and fails.
    ''' -5 fails at the first-character test. 1.5 becomes 2 and fails. Values beyond the Integer
    ''' range throw and get the third message.
    ''' </summary>
    Public Function F_CheckHanSuuji(ByVal CheckString As String, ByRef ErrMessage As String) As Boolean
        '半角数字かチェック
        Dim chkstr As String
        ErrMessage = ""
        Try

            ' CChar looks only at the first character. Char.IsNumber also accepts full-width and
            ' other Unicode digits, which the round-trip comparison then rejects.
            If Char.IsNumber(CChar(CheckString)) Then
                '半角数字だけ
                '文字列を数値に変換して文字列に戻すと同じか（マイナスや小数点があるとダメ）
                chkstr = CInt(CheckString).ToString
                If CheckString = chkstr Then
                    Return True
                Else
                    ErrMessage = "正の整数の半角数字ではありませんでした。"
                    Return False
                End If
            Else
                ErrMessage = "数字ではありませんでした。"
                Return False
            End If
        Catch ex As Exception
            ErrMessage = "チェックが行えませんでした。"
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Runs a three-step Perl pipeline on a copy of ParaFileName with the extension changed to
    ''' .hr3. hashira3.pl writes an intermediate temp file from the input, and replace3.pl turns
    ''' that file into the output. A sub.pl found in the application folder afterwards is run and
    ''' then removed with temp.txt.
    ''' </summary>
    Public Function F_Hashira3ExecutePerl(ByVal PerlPath As String, ByVal inFileName As String, ByVal outFileName As String, ByVal ParaFileName As String, ByRef ErrMessage As String) As Boolean
        '       hashira3.pl
        '　　　 replace3.pl
        '　　　 sub.pl

        Dim argument As String
        Dim tmpFile As String
        Dim tmpFile0 As String

        tmpFile = ""
        If F_GetTempFile("", tmpFile) = False Then
            tmpFile = Application.StartupPath & "\reptemp.txt"
        End If

        tmpFile0 = ""
        ' If ParaFileName already ends in .hr3, AfterName equals the source and the copy onto
        ' itself fails. The original file is then used unchanged.
        Call F_ChangeExtension(ParaFileName, "hr3", tmpFile0)
        Call F_CopyFile(ParaFileName, tmpFile0, True)
        ParaFileName = tmpFile0

        inFileName = F_GetDosShortPathName(inFileName)
        outFileName = F_GetDosShortPathName(outFileName)
        ParaFileName = F_GetDosShortPathName(ParaFileName)

        ' Argument order for hashira3.pl is parameter file, input, intermediate file. The
        ' intermediate file then becomes replace3.pl's input on the next call.
        argument = String.Concat(Chr(34), ParaFileName, Chr(34), " ", Chr(34), inFileName, Chr(34), " ", Chr(34), tmpFile, Chr(34))

        If F_ExecutePerl(PerlPath, Application.StartupPath & "\hashira3.pl", argument, ErrMessage) = False Then
            Return False
        End If

        argument = String.Concat(Chr(34), ParaFileName, Chr(34), " ", Chr(34), tmpFile, Chr(34), " ", Chr(34), outFileName, Chr(34))

        If F_ExecutePerl(PerlPath, Application.StartupPath & "\replace3.pl", argument, ErrMessage) = False Then
            Return False
        End If

        ' sub.pl is removed after each run, so it only runs on a later call if the scripts create
        ' it again.
        If F_ExistFile(Application.StartupPath & "\sub.pl", True) = True Then
            If F_ExecutePerl(PerlPath, Application.StartupPath & "\sub.pl", "", ErrMessage) = False Then
                Return False
            End If
            Call F_DeleteFile(Application.StartupPath & "\sub.pl")
            Call F_DeleteFile(Application.StartupPath & "\temp.txt")
        End If

        ' The intermediate file is deleted only when every earlier step succeeded.
        Call F_DeleteFile(tmpFile)

        If F_ExistFile(outFileName, True) = False Then
            ErrMessage = "出力ファイルは作成されませんでした。"
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Runs the same pipeline as F_Hashira3ExecutePerl, but with no .hr3 copy. The two extra table
    ''' paths are passed to replace3.pl after the output path.
    ''' </summary>
    Public Function F_Hashira3ExecutePerl2(ByVal PerlPath As String, ByVal inFileName As String, ByVal outFileName As String,
                                          ByVal ParaFileName As String, ByVal KisuTableFileName As String, ByVal GusuTableFileName As String, ByRef ErrMessage As String) As Boolean
        '       hashira3.pl
        '　　　 replace3.pl
        '　　　 sub.pl

        Dim argument As String
        Dim tmpFile As String

        tmpFile = ""
        ' The return value is not checked. On failure tmpFile becomes the fixed reptemp.txt in the
        ' application folder, which F_GetTempFile passes back as given.
        Call F_GetTempFile(Application.StartupPath & "\reptemp.txt", tmpFile)

        inFileName = F_GetDosShortPathName(inFileName)
        outFileName = F_GetDosShortPathName(outFileName)
        ParaFileName = F_GetDosShortPathName(ParaFileName)
        KisuTableFileName = F_GetDosShortPathName(KisuTableFileName)
        GusuTableFileName = F_GetDosShortPathName(GusuTableFileName)

        argument = String.Concat(Chr(34), ParaFileName, Chr(34), " ", Chr(34), inFileName, Chr(34), " ", Chr(34), tmpFile, Chr(34))

        If F_ExecutePerl(PerlPath, Application.StartupPath & "\hashira3.pl", argument, ErrMessage) = False Then
            Return False
        End If

        argument = String.Concat(Chr(34), ParaFileName, Chr(34), " ", Chr(34), tmpFile, Chr(34), " ", Chr(34), outFileName, Chr(34), " ", Chr(34), KisuTableFileName, Chr(34), " ", Chr(34), GusuTableFileName, Chr(34))

        If F_ExecutePerl(PerlPath, Application.StartupPath & "\replace3.pl", argument, ErrMessage) = False Then
            Return False
        End If

        If F_ExistFile(Application.StartupPath & "\sub.pl", True) = True Then
            If F_ExecutePerl(PerlPath, Application.StartupPath & "\sub.pl", "", ErrMessage) = False Then
                Return False
            End If
            Call F_DeleteFile(Application.StartupPath & "\sub.pl")
            Call F_DeleteFile(Application.StartupPath & "\temp.txt")
        End If

        Call F_DeleteFile(tmpFile)

        If F_ExistFile(outFileName, True) = False Then
            ErrMessage = "出力ファイルは作成されませんでした。"
            Return False
        End If

        Return True

    End Function

    Public Function F_FindMimeFromData(ByVal FileName As String, ByRef ErrMessage As String, ByRef FileType As String) As Boolean

        ErrMessage = ""
        FileType = ""
        Return True
    End Function

    ''' <summary>
    ''' Path.ChangeExtension accepts the extension with or without a dot. p.txt with hr3 gives p.hr3
    ''' and True. a.hr3 with hr3 is unchanged, so AfterName keeps the original and False is
    ''' returned.
    ''' </summary>
    Public Function F_ChangeExtension(ByVal OrgFileName As String, ByVal NewExtenstion As String, ByRef AfterName As String) As Boolean
        '拡張子の変更
        'OrgFileName    変更したいファイル名
        'NewExtenstion  変更する拡張子（.なし）
        Try
            AfterName = Path.ChangeExtension(OrgFileName, NewExtenstion)
            If OrgFileName <> AfterName Then
                Return True
            End If
        Catch ex As Exception
        End Try
        AfterName = OrgFileName
        Return False
    End Function

    ''' <summary>
    ''' File.Move throws if the destination exists. A moved zero-byte file returns False even though
    ''' the move happened.
    ''' </summary>
    Public Function F_MoveFile(ByVal sourceFileName As String, ByVal destFileName As String) As Boolean

        Try
            File.Move(sourceFileName, destFileName)

            If F_ExistFile(destFileName, True) = False Then
                Return False
            End If
            Return True

        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes a Perl script that reads ARGV[0] into an array. For each line it calls REPSUB and
    ''' prints the line to ARGV[1]. REPSUB holds one s///g per table rule between StartLine and
    ''' EndLine.
    ''' </summary>
    Public Function F_MakeTestFile(ByVal PerlFile As String, ByVal StartLine As Long, ByVal EndLine As Long, ByVal DataArray As String()) As Boolean
        'RegExpObjectは出来ない
        'PerlFile--->出力するテストプログラムファイル名
        'StartLine ファイルの開始点
        'EndLine ファイルの終点
        'DataArray チェックしたいPerlスクリプトを１行１行格納したもの

        Dim OLNo As Long
        Dim str_arr() As String
        Dim temp As String
        Dim UnisokuTarget1 As String
        'ユニ宗則の変換
        Dim UnisokuTarget2 As String
        Dim RegExpObject As Object
        Dim sr As StreamWriter = Nothing
        ' The old script is deleted first so that a failed rebuild cannot leave the previous rules
        ' in place.
        F_DeleteFile(PerlFile)

        Try
            RegExpObject = CreateObject("VBScript.RegExp")

            'ユニ宗則を使った場合には置き換えて処理する
            UnisokuTarget1 = "([^\\]*)\\[uU]([0-9a-fA-F])"
            UnisokuTarget2 = "([^\\]*)\\_([a-zA-Z])"
            sr = New StreamWriter(PerlFile, False, System.Text.Encoding.Default)
            sr.Write("$\ = " & Chr(34) & "\n" & Chr(34) & ";" & vbCrLf)
            sr.Write("$outfile = $ARGV[1];" & vbCrLf)
            sr.Write("$infile = $ARGV[0];" & vbCrLf)
            sr.Write("open(INFILE, " & Chr(34) & "$infile" & Chr(34) & ");" & vbCrLf)
            sr.Write("@InData=<INFILE>;" & vbCrLf)
            sr.Write("close(INFILE);" & vbCrLf)
            sr.Write("$DMax = @InData;" & vbCrLf)
            ' The output is opened with '>', so each run overwrites it. The table checks treat
            ' that output file as the pass signal.
            sr.Write("open(OUTFILE, " & Chr(39) & ">" & Chr(39) & "." & Chr(34) & "$outfile" & Chr(34) & ");" & vbCrLf)
            sr.Write("for($i = 0; $i < $DMax; $i++){;" & vbCrLf)
            sr.Write("&REPSUB;" & vbCrLf)
            sr.Write("printf OUTFILE " & Chr(34) & "%s" & Chr(34) & "," & Chr(34) & "$InData[$i]" & Chr(34) & ";" & vbCrLf)
            sr.Write("};" & vbCrLf)
            sr.Write("close(OUTFILE);" & vbCrLf)
            sr.Write("sub REPSUB{" & vbCrLf)

            ' EndLine is clipped to the last array index. A StartLine past the end writes an empty
            ' REPSUB, and that script still runs.
            If UBound(DataArray) < EndLine Then
                EndLine = UBound(DataArray)
            End If
            For OLNo = StartLine To EndLine
                temp = DataArray(OLNo)
                ' Lines that are empty or start with # make no substitution, matching how the
                ' table checks skip them.
                If Left(temp, 1) <> "#" And temp <> "" Then
                    'ユニ宗則を使った場合には置き換えて処理する
                    '-----自分の書き方への責めとなる感じがする
                    temp = Replace(temp, "【改行】", "\n")

                    With RegExpObject
                        .Global = True
                        .Pattern = UnisokuTarget1
                        temp = .Replace(temp, "$1\\u$2")
                        .Pattern = UnisokuTarget2
                        temp = .Replace(temp, "$1\\_$2")
                    End With
                    ' The full-width slash takes priority as the separator, and a tab is used only
                    ' when it is absent. A line with neither has no element 1, so the next line
                    ' throws and False is returned.
                    If InStr(temp, "／") > 0 Then
                        str_arr = Split(temp, "／")
                    Else
                        str_arr = Split(temp, vbTab)
                    End If
                    ' Pattern and replacement are inserted as written between / delimiters. Fields
                    ' after the second are ignored.
                    sr.Write("$InData[$i] =~ s/" & str_arr(0) & "/" & str_arr(1) & "/g;" & vbCrLf)
                End If
            Next OLNo
            sr.Write("}" & vbCrLf)
            sr.Close()
            Return True

        Catch ex As Exception
            ' The writer is closed on error, but the partly written script stays on disk.
            If Not sr Is Nothing Then sr.Close()
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Creates FileName as an empty file, and its parent folder if needed, truncating any existing
    ''' file. Existence is checked without the size test because the new file is empty.
    ''' </summary>
    Public Function F_MakeFile(ByVal FileName As String) As Boolean
        'Fileを作成する
        'FileName:作成するファイルのパス(フルパス)

        Try
            If F_ExistDirectory(F_GetFolderPath(FileName)) = False Then
                F_MakeFolder(F_GetFolderPath(FileName))
            End If

            File.Create(FileName).Close()

            If F_ExistFile(FileName, False) = False Then
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

#End Region
#Region "◇パスを使って処理"
    ''' <summary>
    ''' Runs sakuin.pl with the quoted short input and output paths. As in the other functions of
    ''' this region, success means the output exists and is non-empty, because F_ExecutePerl cannot
    ''' see the script's exit code.
    ''' </summary>
    Public Function F_PickUp3SakuinPerl(ByVal PerlPath As String, ByVal inFileName As String, ByVal outFileName As String, ByRef ErrMessage As String) As Boolean
        Dim argument As String

        ErrMessage = ""
        inFileName = F_GetDosShortPathName(inFileName)
        outFileName = F_GetDosShortPathName(outFileName)

        argument = String.Concat(Chr(34), inFileName, Chr(34), " ", Chr(34), outFileName, Chr(34))

        If F_ExecutePerl(PerlPath, Application.StartupPath & "\sakuin.pl", argument, ErrMessage) = False Then
            Return False
        End If

        If F_ExistFile(outFileName, True) = False Then
            ErrMessage = "出力ファイルは作成されませんでした。"
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Same pattern as F_PickUp3SakuinPerl, running mokuji.pl with input and output.
    ''' </summary>
    Public Function F_PickUp3MokujiPerl(ByVal PerlPath As String, ByVal inFileName As String, ByVal outFileName As String, ByRef ErrMessage As String) As Boolean
        Dim argument As String

        ErrMessage = ""
        inFileName = F_GetDosShortPathName(inFileName)
        outFileName = F_GetDosShortPathName(outFileName)

        argument = String.Concat(Chr(34), inFileName, Chr(34), " ", Chr(34), outFileName, Chr(34))

        If F_ExecutePerl(PerlPath, Application.StartupPath & "\mokuji.pl", argument, ErrMessage) = False Then
            Return False
        End If

        If F_ExistFile(outFileName, True) = False Then
            ErrMessage = "出力ファイルは作成されませんでした。"
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Runs hashira.pl. CInt of a Boolean gives -1 for True and 0 for False, so the third argument
    ''' is "-1" or "0".
    ''' </summary>
    Public Function F_PickUp3HashiraPerl(ByVal PerlPath As String, ByVal inFileName As String, ByVal outFileName As String, ByVal NumbleCheck As Boolean, ByRef ErrMessage As String) As Boolean
        Dim argument As String

        ErrMessage = ""
        inFileName = F_GetDosShortPathName(inFileName)
        outFileName = F_GetDosShortPathName(outFileName)

        argument = String.Concat(Chr(34), inFileName, Chr(34), " ", Chr(34), outFileName, Chr(34), " ", Chr(34), CInt(NumbleCheck), Chr(34))

        If F_ExecutePerl(PerlPath, Application.StartupPath & "\hashira.pl", argument, ErrMessage) = False Then
            Return False
        End If

        If F_ExistFile(outFileName, True) = False Then
            ErrMessage = "出力ファイルは作成されませんでした。"
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Runs dojyo.pl with DojyoMark as the third argument, quoted but otherwise passed as given.
    ''' </summary>
    Public Function F_PickUp3DojyoPerl(ByVal PerlPath As String, ByVal inFileName As String, ByVal outFileName As String, ByVal DojyoMark As String, ByRef ErrMessage As String) As Boolean
        Dim argument As String

        ErrMessage = ""
        inFileName = F_GetDosShortPathName(inFileName)
        outFileName = F_GetDosShortPathName(outFileName)

        argument = String.Concat(Chr(34), inFileName, Chr(34), " ", Chr(34), outFileName, Chr(34), " ", Chr(34), DojyoMark, Chr(34))

        If F_ExecutePerl(PerlPath, Application.StartupPath & "\dojyo.pl", argument, ErrMessage) = False Then
            Return False
        End If

        If F_ExistFile(outFileName, True) = False Then
            ErrMessage = "出力ファイルは作成されませんでした。"
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Runs midashi.pl. The table path is also shortened, as the input and output are.
    ''' </summary>
    Public Function F_PickUp3MidashiPerl(ByVal PerlPath As String, ByVal inFileName As String, ByVal outFileName As String, ByVal MidashiTable As String, ByRef ErrMessage As String) As Boolean
        Dim argument As String

        ErrMessage = ""
        inFileName = F_GetDosShortPathName(inFileName)
        outFileName = F_GetDosShortPathName(outFileName)
        MidashiTable = F_GetDosShortPathName(MidashiTable)

        argument = String.Concat(Chr(34), inFileName, Chr(34), " ", Chr(34), outFileName, Chr(34), " ", Chr(34), MidashiTable, Chr(34))

        If F_ExecutePerl(PerlPath, Application.StartupPath & "\midashi.pl", argument, ErrMessage) = False Then
            Return False
        End If

        If F_ExistFile(outFileName, True) = False Then
            ErrMessage = "出力ファイルは作成されませんでした。"
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Runs sakuin_matome.pl. SakuinKuran is passed as "-1" or "0", the same as NumbleCheck in
    ''' F_PickUp3HashiraPerl.
    ''' </summary>
    Public Function F_PickUp3SakuinMatomePerl(ByVal PerlPath As String, ByVal inFileName As String, ByVal outFileName As String, ByVal SakuinKuran As Boolean, ByRef ErrMessage As String) As Boolean
        Dim argument As String

        ErrMessage = ""
        inFileName = F_GetDosShortPathName(inFileName)
        outFileName = F_GetDosShortPathName(outFileName)

        argument = String.Concat(Chr(34), inFileName, Chr(34), " ", Chr(34), outFileName, Chr(34), " ", Chr(34), CInt(SakuinKuran), Chr(34))

        If F_ExecutePerl(PerlPath, Application.StartupPath & "\sakuin_matome.pl", argument, ErrMessage) = False Then
            Return False
        End If

        If F_ExistFile(outFileName, True) = False Then
            ErrMessage = "出力ファイルは作成されませんでした。"
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Normalizes the management file and then runs gousei.pl. mcd/mct documents are turned into a
    ''' style file, style files are turned into text by style.pl, and the result is converted to
    ''' ANSI. All intermediates use fixed names in the temp folder and are overwritten on each call.
    ''' </summary>
    Public Function F_PickUp3KomaPerl(ByVal PerlPath As String, ByVal inFileName As String, ByVal outFileName As String, ByVal KomaDelLine As Boolean, ByVal KomakanriFile As String, ByRef ErrMessage As String) As Boolean
        Dim argument As String
        Dim tmpFolder As String
        Dim ConvErrMessage As String
        Dim tmpFile2 As String

        ErrMessage = ""
        tmpFolder = ""
        ConvErrMessage = ""
        tmpFile2 = ""
        F_GetTempFolder(g_DefaultTempPath, tmpFolder)

        'コマ管理がMCD等ならば
        If LCase(F_GetFileExtension(KomakanriFile, False)) = "mcd" Or LCase(F_GetFileExtension(KomakanriFile, False)) = "mct" Then
            tmpFile2 = tmpFolder & "komatemp.sty"
            ' GetStyFromDocument writes komatemp.sty, which is then handled by the style-file
            ' branch below.
            If F_GetStyleFile(KomakanriFile, tmpFile2) = False Then
                ErrMessage = "MC-B2ファイルからスタイルファイルを取得できませんでした。"
                Return False
            End If
            KomakanriFile = tmpFile2
        End If

        'Styleファイルならば
        If LCase(F_GetFileExtension(KomakanriFile, False)) = "sty" Then
            tmpFile2 = tmpFolder & "StyleANSI.sty"
            ' Conversion results here and below are not checked. ConvMode 2 with copy leaves an
            ' ANSI file as a byte copy.
            F_CodeConvert(KomakanriFile, tmpFile2, 2, True, ConvErrMessage)
            KomakanriFile = tmpFile2
            tmpFile2 = tmpFolder & "komatemp.txt"

            argument = String.Concat(Chr(34), KomakanriFile, Chr(34), " ", Chr(34), tmpFile2, Chr(34))
            If F_ExecutePerl(PerlPath, Application.StartupPath & "\style.pl", argument, ErrMessage) = False Then
                Return False
            End If
            KomakanriFile = tmpFile2
        End If

        'Ansi化して処理
        tmpFile2 = tmpFolder & "KanriANSI.txt"
        F_CodeConvert(KomakanriFile, tmpFile2, 2, True, ConvErrMessage)
        KomakanriFile = tmpFile2

        inFileName = F_GetDosShortPathName(inFileName)
        outFileName = F_GetDosShortPathName(outFileName)

        ' KomaDelLine is concatenated as text, so the argument ends with " :True" or " :False".
        ' This differs from the -1/0 numbers used by F_PickUp3HashiraPerl.
        argument = String.Concat(Chr(34), inFileName, Chr(34), " ", Chr(34), outFileName, Chr(34), " ", Chr(34), KomakanriFile, Chr(34), " :", KomaDelLine)

        If F_ExecutePerl(PerlPath, Application.StartupPath & "\gousei.pl", argument, ErrMessage) = False Then
            Return False
        End If

        If F_ExistFile(outFileName, True) = False Then
            ErrMessage = "出力ファイルは作成されませんでした。"
            Return False
        End If

        Return True

    End Function

#End Region
#Region "◇総合連携"
    ''' <summary>
    ''' Succeeds only if the DLL reports success and the style file exists and is non-empty.
    ''' </summary>
    Public Function F_GetStyleFile(ByVal DocFileName As String, ByVal StyleFileName As String) As Boolean
        'ドキュメントからスタイルファイルを取得

        If GetStyFromDocument(DocFileName, StyleFileName) = False Then
            Return False
        End If

        If F_ExistFile(StyleFileName, True) = False Then
            Return False
        End If
        Return True
    End Function

    'ファイル名の最後に文字列を付加する「ABCDE.txt」→「ABCDE_AddText.txt」
    Public Function F_SetFileNameAdd(ByVal InName As String, ByVal AddText As String) As String
        Dim folder As String
        Dim fname As String
        Dim Extension As String

        Try
            ' C:\d\ABCDE.txt with _x gives C:\d\ABCDE_x.txt. For a bare name such as a.txt the
            ' folder is empty and becomes \, so the result is \a_x.txt.
            folder = F_GetFolderPath(InName)
            fname = F_GetFileNameWithOutE(InName)
            Extension = F_GetFileExtension(InName, True)
            If Right(folder, 1) <> "\" Then
                folder = folder & "\"
            End If

            Return folder & fname & AddText & Extension

        Catch ex As Exception
            Return InName
        End Try

    End Function

    ''' <summary>
    ''' Reads a version from a helper executable's exit code and uses it to build a registry key.
    ''' The key's InstallPath value, plus Moriedit.exe, is returned if that file exists.
    ''' </summary>
    Public Function F_GetB2EditorPath(ByRef B2EditorPath As String, ByRef ErrMessage As String) As Boolean
        Dim MyFolder As String
        Dim TempCode As String
        Dim B2Version As Double
        Dim objCode As Object
        Dim RegFolder As String

        ErrMessage = ""
        B2EditorPath = ""
        Try
            '自身のフォルダパスの取得
            MyFolder = ""
            F_GetMyFolder(MyFolder)

            'MC-B2のバージョン取得
            objCode = CreateObject("WScript.Shell")
            ' WScript.Shell.Run with wait True returns the process exit code. Window style 1 shows
            ' the helper's window.
            TempCode = objCode.Run(MyFolder & "B2autoExecVersion.exe -G", 1, True)
            B2Version = CDbl(TempCode)
            If B2Version <= 0.0 Then
                ErrMessage = "MC-B2のバージョンが取得できませんでした。"
                objCode = Nothing
                Return False
            End If
            ' The exit code is the version times 100. For example 250 gives 2.5, and the key
            ' becomes ... 2.5\Settings. The number is formatted with the current culture, so a
            ' comma-decimal culture would produce 2,5.
            B2Version = B2Version / 100.0

            'B2エディタのパス取得
            RegFolder = "SOFTWARE\SOLDETRO\MC-B2 " & B2Version & "\Settings"
            If GetRegTableValue(RegFolder, "InstallPath", B2EditorPath, "") = True AndAlso B2EditorPath <> "" Then
                ' InstallPath must end with a backslash, because the file name is appended
                ' directly.
                B2EditorPath = B2EditorPath & "Moriedit.exe"
                If F_ExistFile(B2EditorPath, True) = True Then
                    Return True
                End If
            End If
            ErrMessage = "レジストリからMC-B2のパスが取得できませんでした。"
        Catch ex As Exception
            ErrMessage = "B2エディタのパスが取得できませんでした。"
        End Try
        Return False

    End Function

#End Region
#Region "■ファイル・フォルダパスの取得"
#Region "●自身の起動ファイル(XT_plate_Setting.exe)のフォルダパスを返します"
    ''' <summary>
    ''' EnFlg adds a trailing backslash so callers can append file names directly, as
    ''' F_GetB2EditorPath does.
    ''' </summary>
    Public Function F_GetMyFolder(ByRef myFolder As String, Optional ByVal EnFlg As Boolean = True) As Boolean
        myFolder = ""
        Try
            myFolder = Application.StartupPath
            If EnFlg = True Then
                myFolder = myFolder & "\"
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function
#End Region
#Region "●プログラムファイルフォルダのパスを返します"
    ''' <summary>
    ''' A 32-bit process on 64-bit Windows receives the x86 Program Files folder from this call.
    ''' </summary>
    Public Function F_GetProgramFiles(ByRef ProgramFilesPath As String, Optional ByVal EnFlg As Boolean = True) As Boolean
        ProgramFilesPath = ""

        Try
            '↓定数のプログラムファイルのフォルダパスにバグがあるので修正（090203)
            ProgramFilesPath = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)
            If EnFlg = True Then
                ProgramFilesPath = ProgramFilesPath & "\"
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
#End Region
#Region "●Internet Explorerのパスを返します"
    ''' <summary>
    ''' Starts the browser's COM automation object by ProgID and reads its Path property, the
    ''' install folder with a trailing separator. It then appends the executable name, quits the
    ''' instance and releases the COM reference. If the object cannot be created, False is returned.
    ''' </summary>
    Public Function F_GetIEPath(ByRef IEPath As String) As Boolean
        IEPath = ""
        Try
            Dim objIE
            objIE = CreateObject("InternetExplorer.application")
            IEPath = objIE.path & "iexplore.exe"
            objIE.Quit()
            F_MRComObject(objIE)
            objIE = Nothing
            If F_ExistFile(IEPath) = True Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try

    End Function

    'COMオブジェクトの解放
    Public Sub F_MRComObject(ByRef objCom As Object)
        ' ReleaseComObject throws for objects that are not COM objects, and that is ignored.
        ' Because objCom is ByRef, the Finally block clears the caller's variable as well.
        Try
            Marshal.ReleaseComObject(objCom)
        Catch
        Finally
            objCom = Nothing
        End Try
    End Sub

#End Region
#End Region
#Region "■ActivePerl5.8.8お試し中"
    'ExecutePerl かえばいいじゃん orz
    Public Function F_B2xmlExecuteActivePerl(ByVal ActivePerlPath As String, ByVal TempFolder As String, ByVal B2xmlPath As String, ByVal RunMode As Integer,
                ByVal XMLFileName As String, ByVal ProjectName As String, ByRef OutFileName As String, ByRef ErrMessage As String) As Boolean

        ' RunMode selects the batch name, expected output and message label: 0 gives .ot1, 1 gives
        ' .txt, 2 gives .ot3. Any other value builds no batch and fails at the existence check.
        ' Errors are detected by b2xml_err.txt appearing in TempFolder.
        ErrMessage = ""
        Dim BatFileName As String = ""
        Dim MessageUP As String = ""

        Try
            ' The old error file is removed first, so that only a report from this run can cause
            ' failure.
            Call F_DeleteFile(TempFolder & "b2xml_err.txt")

            Select Case RunMode
                Case 0
                    BatFileName = TempFolder & "B2xmlb.bat"
                    ' F_WriteFile appends, so the old batch must be removed or its commands would
                    ' run again.
                    Call F_DeleteFile(BatFileName)
                    OutFileName = TempFolder & ProjectName & "\" & ProjectName & ".ot1"
                    MessageUP = "基本変換"
                    If F_MakeB2xmlBatFile(ActivePerlPath, BatFileName, B2xmlPath, RunMode, XMLFileName, ProjectName, ErrMessage) = False Then
                        Return False
                    End If
                Case 1
                    BatFileName = TempFolder & "B2xmlc.bat"
                    Call F_DeleteFile(BatFileName)
                    OutFileName = TempFolder & ProjectName & "\" & ProjectName & ".txt"
                    MessageUP = "追加変換"
                    If F_MakeB2xmlBatFile(ActivePerlPath, BatFileName, B2xmlPath, RunMode, XMLFileName, ProjectName, ErrMessage) = False Then
                        Return False
                    End If
                Case 2
                    BatFileName = TempFolder & "B2xmlbr.bat"
                    Call F_DeleteFile(BatFileName)
                    OutFileName = TempFolder & ProjectName & "\" & ProjectName & ".ot3"
                    MessageUP = "逆変換"
                    If F_MakeB2xmlBatFile(ActivePerlPath, BatFileName, B2xmlPath, RunMode, XMLFileName, ProjectName, ErrMessage) = False Then
                        Return False
                    End If
            End Select

            ' The project .pm is generated from its .pmb only when missing. An existing one is
            ' reused on later runs.
            If F_ExistFile(TempFolder & ProjectName & "\" & ProjectName & ".pm") = False Then
                If F_MakeB2xmlPMFile(B2xmlPath, ProjectName, TempFolder, TempFolder & ProjectName & "\" & ProjectName & ".pmb") = False Then
                    ErrMessage = "実行に必要なPMファイルを作成できませんでした。"
                    Return False
                End If
            End If

            If F_ExistFile(BatFileName) = False Then
                ErrMessage = "実行するバッチファイルが存在しません。"
                Return False
            End If

            If F_ExecuteBatFile(BatFileName, ErrMessage) = False Then
                ' This replaces the message from F_ExecuteBatFile, and the batch's own exit code
                ' is not seen.
                ErrMessage = "バッチファイル実行時にエラーとなりました。"
                Return False
            End If

            If F_ExistFile(TempFolder & "b2xml_err.txt") = True Then
                ErrMessage = MessageUP & "の実行時にエラーがありました。" & vbCrLf & "エラーの詳細は以下のファイルを参照してください。" & vbCrLf & vbCrLf & (TempFolder & "b2xml_err.txt")
                Return False
            End If

            Return True

        Catch ex As Exception
            ErrMessage = "B2-xml実行に失敗しました"
            Return False

        End Try

    End Function
    ''' <summary>
    ''' Writes one command per conversion step plus exit. Mode 2 chains two commands, P2E from .txt
    ''' to .ot2 and then P1E from .ot2 to .ot3. The file paths inside are relative
    ''' (ProjectName\ProjectName.ext) and are resolved against the working directory the batch runs
    ''' in.
    ''' </summary>
    Public Function F_MakeB2xmlBatFile(ByVal ActivePerlPath As String, ByVal BatFileName As String, ByVal B2xmlPath As String, ByVal RunMode As Integer,
                ByVal XMLFileName As String, ByVal ProjectName As String, ByRef ErrMessage As String) As Boolean
        'RunMode(0:Normal 1:Omake 2:Reverse)

        Dim Com1 As String
        Dim Temp As String
        ErrMessage = ""

        Try
            ' For project p in mode 0 the line becomes "<perl>" "<B2xmlPath>\MCB2-conv.pl" "p" P1I
            ' "p" "<xml>" "p\p.ot1". An unknown RunMode writes only exit.
            Com1 = """" & ActivePerlPath & """" & " """ & B2xmlPath & "\MCB2-conv.pl"" "
            Temp = ""

            Select Case RunMode
                Case 0
                    'XMLファイル→基本変換
                    Temp = """" & ProjectName & """" & " P1I " & """" & ProjectName & """" & " "
                    Temp = Temp & """" & XMLFileName & """" & " """ & ProjectName & "\" & ProjectName & ".ot1""" '出力ファイル
                    Call F_WriteFile(BatFileName, (Com1 & Temp))
                Case 1
                    '基本変換ファイル→追加変換
                    Temp = """" & ProjectName & """" & " P2I " & """" & ProjectName & """" & " """ & ProjectName & "\" & ProjectName & ".ot1"""
                    Temp = Temp & " """ & ProjectName & "\" & ProjectName & ".txt"""
                    Call F_WriteFile(BatFileName, (Com1 & Temp))
                Case 2
                    '追加変換ファイルから逆変換
                    Temp = """" & ProjectName & """" & " P2E " & """" & ProjectName & """" & " """ & ProjectName & "\" & ProjectName & ".txt"""
                    Temp = Temp & " """ & ProjectName & "\" & ProjectName & ".ot2"""
                    '複数行実行
                    Call F_WriteFile(BatFileName, (Com1 & Temp))
                    Temp = """" & ProjectName & """" & " P1E " & """" & ProjectName & """" & " """ & ProjectName & "\" & ProjectName & ".ot2"""
                    Temp = Temp & " """ & ProjectName & "\" & ProjectName & ".ot3"""
                    '複数行実行
                    Call F_WriteFile(BatFileName, (Com1 & Temp))
            End Select

            Call F_WriteFile(BatFileName, "exit")
            Return True

        Catch ex As Exception
            ErrMessage = "B2-xml実行のバッチファイル作成でエラーになりました"
            Return False
        End Try

    End Function

    '作ったBatファイルを実行
    Public Function F_ExecuteBatFile(ByVal BatFileName As String, ByRef ErrMessage As String) As Boolean
        ' Requires a non-empty batch file, then runs it hidden and waits. As with F_ExecutePerl,
        ' Shell returns 0 once the process ends, so command failures inside the batch are not
        ' reported here.
        Dim s As Integer

        Try
            ErrMessage = ""
            If F_ExistFile(BatFileName, True) = False Then
                ErrMessage = "バッチファイルが存在しません。"
                Return False
            End If
            s = Shell(BatFileName, AppWinStyle.Hide, True)
            If s <> 0 Then
                ErrMessage = "バッチファイルの実行に失敗しました。"
                Return False
            End If
        Catch ex As Exception
            ErrMessage = "バッチファイルの実行に失敗しました。"
            Return False
        End Try
        Return True

    End Function

    'MCB2conv.plの実行に必要なbase.pmを作成するよ
    Public Function F_MakeB2xmlPMFile(ByVal B2xmlPath As String, ByVal ProjectName As String, ByVal TempFolder As String, ByVal PMBFile As String) As Boolean
        ' Builds ProjectName.pm from the base.pm template. B2xmlPath must end with a backslash
        ' here. Every line is copied with BASE replaced by ProjectName, except one fixed return
        ' line, which is swapped for a return built from the .pmb file. There is no Try, so a
        ' missing file throws to the caller.
        Dim BasePath As String = B2xmlPath & "BASE\base.pm"
        Dim Temp As String
        Dim DetFile As String
        Dim regtemp As String
        Dim settemp() As String
        Dim sr As StreamReader
        Dim i As Integer

        DetFile = TempFolder & ProjectName & "\" & ProjectName & ".pm"
        regtemp = ""
        i = 0
        'Destinationファイルが存在していたら削除
        Call F_DeleteFile(DetFile)

        'テンプレートファイルを開く
        sr = New StreamReader(BasePath, System.Text.Encoding.Default)
        Temp = sr.ReadLine
        Do While Temp IsNot Nothing
            '書き込み
            '"    return \"BASE PUBLIC \\\"-//JEPA//DTD BASE 0.9//JA\\\" \\\"BASE09.dtd\\\"\";"  行を書き換える
            If Temp <> "    return ""BASE PUBLIC \""-//JEPA//DTD BASE 0.9//JA\"" \""BASE09.dtd\"""";" Then
                'BasePathの内容を書きだす
                Call F_WriteFile(DetFile, Replace(Temp, "BASE", ProjectName))
            End If

            ' At the template's element-table line the whole .pmb is merged in. The table line
            ' itself has already been written above.
            If Temp Like "*=> { type => *, etag => *, paratype => * }," Then
                Dim PMBTemp As String
                Dim srpmb As StreamReader

                srpmb = New StreamReader(PMBFile, System.Text.Encoding.Default)
                PMBTemp = srpmb.ReadLine
                Do While PMBTemp IsNot Nothing
                    'コメント行と空行以外を書き出す
                    If Mid(PMBTemp, 1, 1) <> "#" And PMBTemp <> "" Then

                        ' Only lines ending in TAB, p or c, TAB, y or n become entries. For
                        ' example title TAB p TAB y becomes 'title' => { type => 'para', etag =>
                        ' 'yes', paratype => 'CM' }.
                        If PMBTemp Like "*" & vbTab & "[pc]" & vbTab & "[yn]" Then
                            settemp = Split(PMBTemp, vbTab)
                            settemp(1) = Replace(settemp(1), "p", "para")
                            settemp(1) = Replace(settemp(1), "c", "char")
                            settemp(2) = Replace(settemp(2), "y", "yes")
                            settemp(2) = Replace(settemp(2), "n", "no")
                            Call F_WriteFile(DetFile, (vbTab & "'" & settemp(0) & "'         => { type => '" & settemp(1) & "', etag => '" & settemp(2) & "', paratype => 'CM' },"))

                        ElseIf PMBTemp Like "*.dtd*" Then
                            ' The last .pmb line containing .dtd becomes the return statement,
                            ' inserted as written. If the template's return line comes before the
                            ' table line, regtemp is still empty and an empty line is written in
                            ' its place.
                            regtemp = "    return """ & PMBTemp & """;"
                        End If
                    End If
                    PMBTemp = srpmb.ReadLine

                Loop
                srpmb.Close()

            ElseIf Temp = "    return ""BASE PUBLIC \""-//JEPA//DTD BASE 0.9//JA\"" \""BASE09.dtd\"""";" Then
                Call F_WriteFile(DetFile, regtemp)
            End If

            Temp = sr.ReadLine
        Loop

        sr.Close()

        Return True

    End Function

    'エンコードを書き換える
    Public Function F_B2xmlRepEncoding(ByVal XmlFileName As String, ByVal SetFLG As Int16) As Boolean
        'SetFLG (1:UTF-8 2:Shift_JIS):<?xml version="1.0" encoding="UTF-8"?>→<?xml version="1.0" encoding="Shift_JIS"?>
        '       (3:UTF-16):<?xml version="1.0" encoding="Shift_JIS"?>→<?xml version="1.0" encoding="UTF-16"?>

        Dim MaxLine As Long
        ' Rewrites the encoding="..." value in an XML file read and written in ANSI. SetFLG 2 sets
        ' Shift_JIS and 3 sets UTF-16. Any other value, including 1, leaves the text unchanged but
        ' still rewrites the file.
        Dim str_arr() As String
        Dim temp As String
        Dim RegExpObject As Object
        Dim i As Long
        Dim sr As StreamWriter
        Dim sr2 As StreamReader
        Try

            RegExpObject = CreateObject("VBScript.RegExp")
            MaxLine = 0
            ' The array size comes from F_GetFileLines. If the file has more lines than that
            ' count, an index error ends the method before the original is deleted.
            Call F_GetFileLines(XmlFileName, MaxLine)
            ReDim str_arr(MaxLine)
            i = 0

            With RegExpObject
                .Global = True
                sr2 = New StreamReader(XmlFileName, System.Text.Encoding.Default)

                temp = sr2.ReadLine
                Do While temp IsNot Nothing
                    i = i + 1
                    str_arr(i) = temp

                    If InStr(LCase(temp), "encoding=""") > 0 Then
                        ' The lazy .*? stops at the first closing quote, so encoding="UTF-8"?>
                        ' becomes encoding="Shift_JIS"?>. Detection uses LCase but the pattern is
                        ' case-sensitive, so ENCODING="x" is found and left unchanged.
                        .Pattern = "encoding="".*?"""
                        If SetFLG = 2 Then
                            temp = .Replace(temp, "encoding=""Shift_JIS""")
                        ElseIf SetFLG = 3 Then
                            temp = .Replace(temp, "encoding=""UTF-16""")
                        End If
                        str_arr(i) = temp
                    End If

                    temp = sr2.ReadLine
                Loop

                sr2.Close()
            End With
            RegExpObject = Nothing

            F_DeleteFile(XmlFileName)
            '開く
            sr = New StreamWriter(XmlFileName, True, System.Text.Encoding.Default)

            ' Exactly MaxLine lines are written. Slots that ReadLine never filled, such as the
            ' extra count from a trailing line break, come out as empty lines.
            For i = 1 To MaxLine
                sr.Write(str_arr(i) & vbCrLf)
            Next
            sr.Close()

            Return True

        Catch ex As Exception
            Return False
        End Try

    End Function

    'B2Xファイルを<para-rule>の前後でPMBファイルとP2Sファイルに分割する
    Public Function F_B2xmlB2Xsplit(ByVal B2XName As String, ByVal PMBName As String, ByVal P2SName As String) As Boolean
        ' Splits a file at the first line containing <para-rule>, matched case-insensitively.
        ' Lines before it go to the PMB file, and that line and everything after go to the P2S
        ' file.
        Dim lineCnt As Long
        Dim temp As String
        Dim srB2x As StreamReader
        Dim RegExpObject As Object
        Dim splitFlg As Short
        Dim swP2s As StreamWriter
        Dim swPmb As StreamWriter

        If F_ExistFile(B2XName, True) = False Then
            Return False
        End If

        Try
            F_DeleteFile(PMBName)
            F_DeleteFile(P2SName)
            splitFlg = 0
            lineCnt = 0
            RegExpObject = CreateObject("VBScript.RegExp")
            ' Both targets are deleted first because the writers open in append mode.
            swPmb = New StreamWriter(PMBName, True, System.Text.Encoding.Default)
            swP2s = New StreamWriter(P2SName, True, System.Text.Encoding.Default)
            srB2x = New StreamReader(B2XName, System.Text.Encoding.Default)
            temp = srB2x.ReadLine
            Do While temp IsNot Nothing
                If splitFlg = 0 And InStr(LCase(temp), "<para-rule>") > 0 Then
                    splitFlg = 1
                End If
                If splitFlg = 0 Then
                    swPmb.Write(temp & vbCrLf)
                    lineCnt += 1
                ElseIf splitFlg = 1 Then
                    ' If the marker is on the very first line, lineCnt stays 0. Every line from
                    ' then on is normalized and written to both files.
                    If lineCnt = 0 Then
                        RegExpObject.Global = True
                        ' ReadLine has already removed CR and LF, so in practice only the literal
                        ' text \x0D\x0A inside a line becomes a CRLF.
                        RegExpObject.Pattern = "\\x0D\\x0A|\x0D|\x0A"
                        temp = RegExpObject.Replace(temp, vbCrLf)
                        swP2s.Write(temp & vbCrLf)
                        swPmb.Write(temp & vbCrLf)
                    Else
                        swP2s.Write(temp & vbCrLf)
                    End If
                End If
                temp = srB2x.ReadLine
            Loop
            srB2x.Close()
            swPmb.Close()
            swP2s.Close()
            RegExpObject = Nothing
            Return True

        Catch ex As Exception
            Return False
        End Try

    End Function

    'PMBファイルとP2Sファイルを結合してB2Xファイルを作成する
    Public Function F_B2xmlB2XJoin(ByVal B2XName As String, ByVal PMBName As String, ByVal P2SName As String) As Boolean

        ' Both parts must exist and be non-empty. The B2X file is rebuilt as all PMB lines
        ' followed by all P2S lines, each ending in CRLF.
        If F_ExistFile(PMBName, True) = False Or F_ExistFile(P2SName, True) = False Then
            Return False
        End If

        Try
            F_DeleteFile(B2XName)
            Dim temp As String
            Dim srP2s As StreamReader
            Dim srPmb As StreamReader
            Dim sw As New StreamWriter(B2XName, True, System.Text.Encoding.Default)
            srPmb = New StreamReader(PMBName, System.Text.Encoding.Default)
            temp = srPmb.ReadLine
            Do While temp IsNot Nothing
                sw.Write(temp & vbCrLf)
                temp = srPmb.ReadLine
            Loop
            srPmb.Close()
            srP2s = New StreamReader(P2SName, System.Text.Encoding.Default)
            temp = srP2s.ReadLine
            Do While temp IsNot Nothing
                sw.Write(temp & vbCrLf)
                temp = srP2s.ReadLine
            Loop
            srP2s.Close()
            sw.Close()
            Return True

        Catch ex As Exception
            Return False
        End Try

    End Function

#End Region
End Module
