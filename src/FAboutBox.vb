' Fills in the About dialog with the application title and version. It reads the registered name
' and product key from a current-user registry subkey and shows the registration state that
' CRegistrationCheck reports. The shared bRegistered flag is set from that result.
Imports Microsoft.Win32

Public NotInheritable Class FAboutBox

#Region "Assembly Attribute Accessors"

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()

    End Sub

    Private Sub FAboutBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set the title of the form.
        Dim applicationTitle As String
        If My.Application.Info.Title <> "" Then
            applicationTitle = My.Application.Info.Title
        Else
            ' When no title is set, the assembly name without its extension is used instead.
            applicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.Text = String.Format("About {0}", applicationTitle)
        ' Initialize all of the text displayed on the About Box.
        Me.LabelVersion.Text = String.Format("{0}", My.Application.Info.Version.ToString)

        'MyLicensingCode

        Dim sSubKey As String = CRegistrationCheck.RegistrySubKey
        Dim RegKey As RegistryKey
        Dim nresult As Integer
        Dim strCheckString As String
        Dim strProductKey As String
        Dim myCheck As CRegistrationCheck

        ' Any error while reading the registry or checking the key is swallowed, leaving the
        ' labels as designed and bRegistered unchanged.
        Try
            RegKey = Registry.CurrentUser.OpenSubKey(sSubKey)
            ' A missing subkey skips the check entirely, so bRegistered keeps whatever value it
            ' had.
            If RegKey IsNot Nothing Then

                strCheckString = RegKey.GetValue("RegisteredName")
                strProductKey = RegKey.GetValue("ProductKey")

                myCheck = New CRegistrationCheck
                nresult = myCheck.CheckProductKey
                ' Result 1 shows the stored key and name; 0 and 2 clear bRegistered, but only 2
                ' relabels the dialog, and any other value changes nothing.
                Select Case nresult
                    Case 0
                        bRegistered = False
                    Case 1
                        bRegistered = True
                        Me.lblProductKey.Text = strProductKey
                        Me.lblRegisteredTo.Text = "Registered to: " & strCheckString
                    Case 2
                        bRegistered = False
                        Me.lblRegisteredTo.Text = "Unregistered"
                End Select

            End If
        Catch
        End Try

    End Sub

#End Region

End Class
