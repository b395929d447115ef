' Looks up the command line that the Windows registry's HKEY_CLASSES_ROOT associates with a file's
' extension and a verb. The public overloads reject names without an extension, then read either
' the extension key's own shell subtree or the file type named by the extension key's default
' value. The helpers open a key, read or test it, and close it again. An empty string is returned
' whenever a step finds nothing.
Partial Public Class kankyo
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナーで生成されたコード "

#End Region

    Public Shared Function FindAssociatedCommand(fileNameTyosa As String, verb As String) As String
        Dim ext As String = System.IO.Path.GetExtension(fileNameTyosa)
        ' GetExtension gives an empty string for a name like "readme", so such names stop here.
        If ext.Length = 0 OrElse Not ext.Chars(0) = "."c Then
            Return String.Empty
        End If

        ' An extension key with its own shell subkey takes precedence over the file type it names.
        If ExistClassesRootKey(ext + "\shell") Then
            Return GetShellCommandFromClassesRoot(ext, verb)
        End If

        Dim fileType As String = GetDefaultValueFromClassesRoot(ext)
        If fileType.Length = 0 Then
            Return String.Empty
        End If

        Return GetShellCommandFromClassesRoot(fileType, verb)
    End Function


    Public Shared Function FindAssociatedCommand(fileNameTyosa As String) As String
        Return FindAssociatedCommand(fileNameTyosa, "open")
    End Function


#Region " Helper Function "
    Private Shared Function ExistClassesRootKey(keyName As String) As Boolean
        Dim regkey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(keyName)
        If regkey Is Nothing Then
            Return False
        End If

        regkey.Close()
        Return True
    End Function

    Private Shared Function GetDefaultValueFromClassesRoot(keyName As String) As String
        Dim regkey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(keyName)
        If regkey Is Nothing Then
            Return String.Empty
        End If

        Dim value As String = DirectCast(regkey.GetValue(String.Empty, String.Empty), String)
        regkey.Close()

        Return value
    End Function

    Private Shared Function GetShellCommandFromClassesRoot(fileType As String, verb As String) As String
        If verb.Length = 0 Then
            ' The shell key's default value may list verbs separated by commas; "edit,open" yields
            ' "edit".
            verb = GetDefaultValueFromClassesRoot(fileType + "\shell").Split(New Char() {","c})(0)
            If verb.Length = 0 Then
                verb = "open"
            End If
        End If

        ' The stored command comes back unexpanded, or empty if the verb's command key is missing.
        Return GetDefaultValueFromClassesRoot(String.Format("{0}\shell\{1}\command", fileType, verb))
    End Function
#End Region

End Class
