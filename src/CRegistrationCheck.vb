Imports Microsoft.Win32

''' <summary>
''' The product's licence check. Its key scheme is not in these files, so the check stays in force:
''' no key is made for it and it never answers 1 (registered). It answers 2 when no ProductKey is
''' stored under RegistrySubKey, the key FAboutBox reads, and 0 when one is stored.
''' </summary>
Public Class CRegistrationCheck

    Public Const RegistrySubKey As String = "SOFTWARE\\Selvavan\\DimensionalModeler\\1.0"

    Public Function CheckProductKey() As Integer
        Dim RegKey As RegistryKey = Registry.CurrentUser.OpenSubKey(RegistrySubKey)
        If RegKey Is Nothing OrElse RegKey.GetValue("ProductKey") Is Nothing Then Return 2
        Return 0
    End Function

End Class
