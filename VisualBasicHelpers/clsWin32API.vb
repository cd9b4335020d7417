' Wraps USER32 calls for editing a window's system menu: GetSystemMenu returns the menu handle
' that RemoveMenu then edits, and SC_CLOSE with MF_BYCOMMAND picks out the close command by its ID
' rather than its position.
Option Strict On

Imports System.Runtime.InteropServices

''' <summary>Windowsのシステム機能を使用するクラス</summary>
Public Class clsWin32API
    <DllImport("USER32.DLL")> _
    Public Shared Function GetSystemMenu(ByVal hWnd As IntPtr, _
                        ByVal bRevert As Integer) As IntPtr
    End Function

    <DllImport("USER32.DLL")> _
    Public Shared Function RemoveMenu(ByVal hMenu As IntPtr, _
                        ByVal nPosition As Integer, _
                        ByVal wFlags As Integer) As Integer
    End Function

    'クローズのシステムコマンドを表す定数
    Public Const SC_CLOSE As UInteger = 61536
    'nPositionをコマンドIDとして扱う
    Public Const MF_BYCOMMAND As UInteger = 0

End Class
