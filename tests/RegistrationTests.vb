Imports DModeller
Imports Microsoft.Win32

''' <summary>
''' Checks what the program shows about registration: the About box's version and status, the
''' Register dialog's starting state, and CRegistrationCheck's result with and without a product key
''' in the current user's registry. Dialog answers are registered before the UI runs, and the
''' handler reads the fields and then closes the dialog.
''' </summary>
Public Class RegistrationTests

    <Fact>
    Public Sub AboutBoxShowsVersionAndUnregistered()
        Dim version As String = Nothing, registered As String = Nothing
        UI.Answer(Sub(d)
                      version = CType(d, FAboutBox).LabelVersion.Text
                      registered = CType(d, FAboutBox).lblRegisteredTo.Text
                      UI.Click(d, "OK")
                  End Sub)
        UI.Run(Sub() App.Restart().AboutToolStripMenuItem.PerformClick())
        ' The label must show the full four-part version of the assembly that holds FModeller.
        Assert.Equal(GetType(FModeller).Assembly.GetName().Version.ToString, version)
        Assert.Equal("Unregistered", registered)
    End Sub

    <Fact>
    Public Sub RegisterMenuShowsRegisterDialogWithProxyOff()
        Dim proxy As Boolean = True, title As String = Nothing
        UI.Answer(Sub(d)
                      proxy = CType(d, FRegister).chkProxy.Checked
                      title = d.Text
                      UI.Click(d, "Continue")
                  End Sub)
        UI.Run(Sub()
                   Dim f As FModeller = App.Restart()
                   ' The proxy box is ticked on the shared form instance before the menu opens it.
                   ' Reading False in the answer therefore shows the dialog clears it whenever it
                   ' opens.
                   DModeller.My.MyProject.Forms.FRegister.chkProxy.Checked = True
                   f.ToolStripMenuItem6.PerformClick()
                   Assert.False(DModeller.My.MyProject.Forms.FRegister.Visible)
               End Sub)
        Assert.False(proxy)
        Assert.Equal("Register for Community Edition License:", title)
    End Sub

    <Fact>
    Public Sub CheckNeverRegistersEvenWithAStoredKey()
        ' With no key stored, the check returns 2. With any stored key, it returns 0 (below).
        Assert.Equal(2, New CRegistrationCheck().CheckProductKey())
        Dim key As RegistryKey = Registry.CurrentUser.CreateSubKey(CRegistrationCheck.RegistrySubKey)
        Try
            key.SetValue("ProductKey", "ANY-KEY")
            Assert.Equal(0, New CRegistrationCheck().CheckProductKey())
            ' The splash screen is the About box that the program's start shows.
            UI.Run(Sub()
                       ' The flag is forced to True first. Showing and closing the About box must
                       ' reset it, whatever the check returned.
                       MGlobals.bRegistered = True
                       Dim splash As New FAboutBox()
                       splash.Show()
                       splash.Close()
                   End Sub)
            Assert.False(MGlobals.bRegistered)
        Finally
            ' The whole subkey is removed even when an assertion fails, so later tests start
            ' without a stored key.
            Registry.CurrentUser.DeleteSubKeyTree(CRegistrationCheck.RegistrySubKey)
        End Try
    End Sub
End Class
