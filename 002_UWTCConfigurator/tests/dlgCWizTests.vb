Imports UWTC_Configurator

''' <summary>
''' The configuration wizard as the program shows it, driven through its buttons. One class, so
''' that no two tests run at once.
''' </summary>
Public Class dlgCWizTests

    <Fact>
    Public Sub Wizard_WalksNextAndBackOverTheFirstSteps()
        Using wiz As New dlgCWiz
            wiz.Show()
            Assert.Equal("Welcome to the Universal Wireless Thermocouple Connector (UWTC) Configuration Wizard", wiz.lblTitle.Text)
            Assert.False(wiz.btnBack.Enabled)
            Assert.True(wiz.btnNext.Enabled)

            wiz.btnNext.PerformClick()
            Assert.Equal("Step 1.  Connect the transmitter", wiz.lblTitle.Text)
            Assert.True(wiz.btnBack.Enabled)
            Assert.True(wiz.btnNext.Enabled)

            wiz.btnNext.PerformClick()
            Assert.Equal("Step 2.  Set up the transmitter", wiz.lblTitle.Text)
            Assert.NotNull(wiz.pctLogo.Image)
            Assert.True(wiz.btnBack.Enabled)
            Assert.True(wiz.btnNext.Enabled)

            wiz.btnBack.PerformClick()
            Assert.Equal("Step 1.  Connect the transmitter", wiz.lblTitle.Text)
            wiz.btnBack.PerformClick()
            Assert.StartsWith("Welcome", wiz.lblTitle.Text)
            Assert.False(wiz.btnBack.Enabled)
            Assert.Equal(0, wiz.ProcStep)

            wiz.btnCancel.PerformClick()
            Assert.False(wiz.Visible)
        End Using
    End Sub

End Class
