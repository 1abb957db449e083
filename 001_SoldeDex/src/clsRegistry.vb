' Checks, reads and writes string values under HKEY_CURRENT_USER\Software. Read, write and create
' take a path whose text after the last backslash is the value name and whose text before it is
' the key. CreateRegKey builds that key one level at a time and uses CheckRegKey to skip levels
' that already exist. The class holds no fields, and each call opens its own key from
' Registry.CurrentUser.
Imports Microsoft.Win32
Public Class clsRegistry
    ''' <summary>
    ''' Returns True only when the key opens; the read-only handle is closed at once because only
    ''' its existence matters.
    ''' </summary>
    Public Function CheckRegKey(ByVal KeyName As String) As Boolean
        Dim objKey As RegistryKey
        CheckRegKey = True
        objKey = Registry.CurrentUser
        objKey = objKey.OpenSubKey("Software\" & KeyName)
        If objKey Is Nothing Then
            CheckRegKey = False
        Else
            objKey.Close()
        End If
    End Function
    Public Function ReadRegKey(ByVal KeyName As String) As String
        Dim objKey As RegistryKey
        Dim Value As String
        Dim SubKey As String
        Dim Temp As String
        Dim Pos As Integer
        ' Splits at the last backslash: for "App\Settings\Path", Pos is 13, SubKey becomes "Path"
        ' and Temp becomes "App\Settings".
        Pos = InStrRev(KeyName, "\")                             '位置を取得
        SubKey = Mid(KeyName, Pos + 1, Len(KeyName) - Pos)       '名前を取得
        Temp = Mid(KeyName, 1, Pos - 1)                          '階層を取得
        objKey = Registry.CurrentUser
        objKey = objKey.OpenSubKey("Software\" & Temp)
        If objKey Is Nothing Then
            Return ""
        Else
            Value = objKey.GetValue(SubKey)
            objKey.Close()
            Return Value
        End If
    End Function
    Public Function WriteRegKey(ByVal KeyName As String, ByVal Value As String) As String
        Dim objKey As RegistryKey
        Dim SubKey As String
        Dim Temp As String
        Dim Pos As Integer
        Pos = InStrRev(KeyName, "\")                             '位置を取得
        SubKey = Mid(KeyName, Pos + 1, Len(KeyName) - Pos)       '名前を取得
        Temp = Mid(KeyName, 1, Pos - 1)                          '階層を取得
        objKey = Registry.CurrentUser
        ' CreateSubKey opens the key for writing and creates any missing levels, so no existence
        ' check is needed here.
        objKey = objKey.CreateSubKey("Software\" & Temp)
        If objKey Is Nothing Then
            Return ""
        Else
            objKey.SetValue(SubKey, Value)
            objKey.Close()
            Return Value
        End If
    End Function
    Public Function CreateRegKey(ByVal KeyName As String, ByVal KeyValue As String) As Boolean
        Dim objKey As RegistryKey
        Dim SubKey As String
        Dim Temp As String
        Dim Pos As Integer
        Dim KeyPosition As Integer = 1
        Do
            Try
                ' Walks the path one segment at a time: for "App\Settings\Path" it creates "App",
                ' then "App\Settings", then stores "Path" as a value.
                Pos = InStr(KeyPosition, KeyName, "\")
                If Pos > 0 Then
                    SubKey = Mid(KeyName, KeyPosition, Pos - KeyPosition)
                    Temp = Temp & "\" & SubKey
                    ' Temp starts empty, so the first join gives "\App"; that leading backslash is
                    ' dropped before Temp is used as a key path.
                    If Mid(Temp, 1, 1) = "\" Then
                        Temp = Mid(Temp, 2, Len(Temp) - 1)
                    End If
                    If CheckRegKey(Temp) = False Then
                        objKey = Registry.CurrentUser
                        objKey = objKey.CreateSubKey("Software\" & Temp)
                        objKey.Close()
                    End If
                    KeyPosition = Pos + 1
                Else
                    objKey = Registry.CurrentUser
                    ' With no backslash left, the rest of KeyName is the value name, and Temp is
                    ' the deepest key, opened writable for SetValue.
                    objKey = objKey.OpenSubKey("Software\" & Temp, True)
                    SubKey = Mid(KeyName, KeyPosition, Len(KeyName) - KeyPosition + 1)
                    objKey.SetValue(SubKey, KeyValue)
                    objKey.Close()
                    Exit Do
                End If
            Catch
                Return False
            End Try
        Loop
        Return True
    End Function
End Class
