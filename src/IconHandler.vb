Imports System.Runtime.InteropServices

''' <summary>
''' The Windows shell's icon for a file extension.
''' </summary>
Public Class IconHandler
    ''' <summary>
    ''' Mirrors the shell's SHFILEINFO. CharSet.Auto matches the Auto declare, so the 260- and
    ''' 80-character strings marshal in the character width of the entry point that is chosen.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Auto)> _
    Private Structure SHFILEINFO
        Public hIcon As IntPtr
        Public iIcon As Integer
        Public dwAttributes As Integer
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=260)> Public szDisplayName As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> Public szTypeName As String
    End Structure

    Private Const SHGFI_ICON As Integer = &H100
    Private Const SHGFI_USEFILEATTRIBUTES As Integer = &H10
    Private Const FILE_ATTRIBUTE_NORMAL As Integer = &H80

    Private Declare Auto Function SHGetFileInfo Lib "shell32.dll" (ByVal pszPath As String, ByVal dwFileAttributes As Integer, ByRef psfi As SHFILEINFO, ByVal cbFileInfo As Integer, ByVal uFlags As Integer) As IntPtr
    Private Declare Function DestroyIcon Lib "user32.dll" (ByVal hIcon As IntPtr) As Boolean

    ''' <summary>
    ''' Returns Nothing where the shell gives no icon, as where shell32 is missing.
    ''' </summary>
    Public Shared Function IconFromExtension(ByVal strExtension As String, ByVal size As IconSize) As Icon
        Dim info As New SHFILEINFO
        Try
            ' SHGFI_USEFILEATTRIBUTES makes the shell answer from the extension alone, as for a
            ' normal file such as ".png", without looking at the disk. size is OR-ed into the
            ' flags, so its values must be shell icon-size flags.
            SHGetFileInfo(strExtension, FILE_ATTRIBUTE_NORMAL, info, Marshal.SizeOf(info), SHGFI_ICON Or SHGFI_USEFILEATTRIBUTES Or size)
        Catch ex As DllNotFoundException
            Return Nothing
        End Try
        If info.hIcon = IntPtr.Zero Then Return Nothing
        ' The clone owns its own icon, so the shell's handle can be destroyed next without
        ' spoiling the result.
        IconFromExtension = CType(Icon.FromHandle(info.hIcon).Clone, Icon)
        DestroyIcon(info.hIcon)
    End Function
End Class
