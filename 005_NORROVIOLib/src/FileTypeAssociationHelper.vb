' Reads, writes and removes per-user file-type associations under
' HKEY_CURRENT_USER\Software\Classes. An extension key's default value names a program key, and
' that key's shell\open\command value holds the command line. Each public method first adds a
' missing leading dot to the extension. CreateAssociation writes the program key and then links
' the extension to it, GetApplication follows that link to pull the executable out of the command,
' and DeleteAssociation removes both keys.
Imports Microsoft.Win32

Public Class FileTypeAssociationHelper
    Private Shared ReadOnly ClassesSubKey As String = "Software\Classes"
    ''' <summary>
    ''' The static Registry.GetValue and SetValue calls need a root-qualified name such as
    ''' HKEY_CURRENT_USER\Software\Classes, whereas OpenSubKey on Registry.CurrentUser takes the
    ''' relative ClassesSubKey.
    ''' </summary>
    Private Shared ReadOnly FullClassesSubKey As String = Registry.CurrentUser.ToString() & "\" & ClassesSubKey

    Public Shared Function GetApplication(ByVal dateiendung As String) As String
        ' "txt" becomes ".txt", while ".txt" is left as it is.
        If Not dateiendung.StartsWith(".") Then
            dateiendung = String.Format(".{0}", dateiendung)
        End If

        Using k As RegistryKey = Registry.CurrentUser.OpenSubKey(ClassesSubKey & "\" & dateiendung)

            ' A missing extension key, or one with no default value, counts as no association and
            ' yields an empty string.
            If k Is Nothing OrElse k.GetValue(Nothing) Is Nothing Then
                Return String.Empty
            End If

            ' The program ID from the extension key's default value leads to its open command, and
            ' a missing key or value gives Nothing here.
            Dim o As Object = Registry.GetValue(FullClassesSubKey & "\" & k.GetValue(Nothing).ToString() & "\shell\open\command", Nothing, Nothing)
            If o Is Nothing Then
                Return String.Empty
            End If

            Dim s As String = o.ToString()
            ' A quoted command yields the text between its first two quotes, so "tool.exe" "%1" gives
            ' tool.exe. Otherwise the result is everything up to and including the first .exe, if any.
            If s.StartsWith("""") Then
                s = s.Substring(1, s.IndexOf("""", 1) - 1)
            ElseIf s.IndexOf(".exe", StringComparison.OrdinalIgnoreCase) >= 0 Then
                s = s.Substring(0, s.IndexOf(".exe", StringComparison.OrdinalIgnoreCase) + 4)
            End If

            Return s
        End Using
    End Function

    Public Shared Sub CreateAssociation(ByVal anwendungsname As String, ByVal friendlyTypeName As String, ByVal anwendungspfad As String, ByVal dateiendung As String)
        Dim anwendungsKey As String = FullClassesSubKey & "\" & anwendungsname

        If Not dateiendung.StartsWith(".") Then
            dateiendung = String.Format(".{0}", dateiendung)
        End If

        ' The display name goes into both the default value and FriendlyTypeName. The path and %1
        ' are quoted, giving "C:\App\a.exe" "%1", so paths with spaces stay one argument.
        Registry.SetValue(anwendungsKey, String.Empty, friendlyTypeName)
        Registry.SetValue(anwendungsKey, "FriendlyTypeName", friendlyTypeName)
        Registry.SetValue(anwendungsKey & "\shell\open\command", String.Empty, """" + anwendungspfad + """ ""%1""")
        ' Writing the extension link last means it points at a program key that has already been
        ' filled in.
        Registry.SetValue(FullClassesSubKey & "\" & dateiendung, "", anwendungsname)
    End Sub

    Public Shared Sub DeleteAssociation(ByVal dateiendung As String)
        If Not dateiendung.StartsWith(".") Then
            dateiendung = String.Format(".{0}", dateiendung)
        End If

        Using key As RegistryKey = Registry.CurrentUser.OpenSubKey(ClassesSubKey & "\" & dateiendung, True)
            ' When the key is absent, key?.ValueCount is Nothing, which If treats as False, so a
            ' missing extension or one without values is left alone.
            If key?.ValueCount > 0 Then
                Dim s As String = key.GetValue(Nothing)?.ToString

                Using subKey As RegistryKey = Registry.CurrentUser.OpenSubKey(ClassesSubKey, True)

                    ' The linked program key is removed first without throwing if it is absent.
                    ' The extension key is then deleted, and this overload throws if that key does
                    ' not exist.
                    If Not String.IsNullOrEmpty(s) Then subKey.DeleteSubKeyTree(s, False)
                    subKey.DeleteSubKeyTree(dateiendung)
                End Using
            End If
        End Using
    End Sub
End Class
