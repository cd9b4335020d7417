' Extracts LZH archives by calling the native unlha32 library through Declare bindings.
' LhaExtractArchive checks that the file exists and calls the version function to probe the
' library. It refuses to run while the library reports it is busy, and checks the archive type. It
' then builds an "x" command line and passes it to Unlha, turning every failure into an
' ApplicationException.
Option Strict On

''' <summary>
''' Unlha32.dll をコントロールするためのクラス
''' </summary>
''' <remarks></remarks>
Public Class LhaExtractor

    Public Declare Function UnlhaGetVersion Lib "unlha32" Alias "UnlhaGetVersion" () As UInt16
    Private Declare Function UnlhaGetRunning Lib "unlha32" Alias "UnlhaGetRunning" () As Boolean
    Private Declare Function UnlhaCheckArchive Lib "unlha32" Alias "UnlhaCheckArchive" _
        (ByVal szFileName As String, ByVal iMode As Integer) As Boolean
    Private Declare Function Unlha Lib "unlha32" Alias "Unlha" _
        (ByVal hwnd As Integer, ByVal szCmdLine As String, ByVal szOutput As String, _
         ByVal dwSize As Integer) As Integer

    'UnlhaCheckArchiveのiMode
    Const UNLHA_CHECK_EXT As Integer = 0        'ファイルの拡張子をチェック


    ''' <summary>
    ''' LZH形式のアーカイブを展開する
    ''' </summary>
    ''' <param name="archiveFile"></param>
    ''' <param name="extractDir"></param>
    ''' <param name="extractFile"></param>
    ''' <remarks></remarks>
    Public Shared Sub LhaExtractArchive(ByVal archiveFile As String, ByVal extractDir As String, Optional ByVal extractFile As String = "*")
        If Not My.Computer.FileSystem.FileExists(archiveFile) Then Throw New ApplicationException("アーカイブファイルが見つかりません。")
        Dim ver As UInt16

        ' The version call doubles as the load check, because the first call into unlha32 is where
        ' a missing library surfaces; any exception here is reported as not installed.
        Try
            ver = UnlhaGetVersion()
            Console.WriteLine("バージョン：{0}", ver)
        Catch ex As DllNotFoundException
            Throw New ApplicationException("Unlha32.dll がインストールされていません。")
        Catch ex As Exception
            Throw New ApplicationException("Unlha32.dll がインストールされていません。")
        End Try

        ' Refuses to start while the library reports that an operation is already in progress.
        If UnlhaGetRunning() Then Throw New ApplicationException("DLLが動作中")

        If Not UnlhaCheckArchive(archiveFile, UNLHA_CHECK_EXT) Then Throw New ApplicationException("対応アーカイブではありません。")
        ' A value with a space after its first character is wrapped in double quotes, so the
        ' command line keeps it as one argument.
        If archiveFile.IndexOf(" "c) > 0 Then archiveFile = """" & archiveFile & """"
        ' The backslash is appended before quoting, so C:\My Dir becomes "C:\My Dir\".
        If Not extractDir.EndsWith("\"c) Then extractDir = extractDir & "\"c
        If extractDir.IndexOf(" "c) > 0 Then extractDir = """" & extractDir & """"
        If extractFile.IndexOf(" "c) > 0 Then extractFile = """" & extractFile & """"
        ' Window handle 0 and an empty output buffer of size 0 discard the library's text output;
        ' with the defaults the command reads, for example, x a.lzh C:\out\ *.
        Dim result As Integer = Unlha(0, String.Format("x {0} {1} {2}", archiveFile, extractDir, extractFile), "", 0)
        If result <> 0 Then Throw New ApplicationException("アーカイブの展開に失敗しました。")
    End Sub
End Class
