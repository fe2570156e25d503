''' <summary>
''' Drives the forms by calling their buttons' PerformClick and checks the module fields and INI
''' file they touch. The constructor, which xUnit runs for every test, deletes the INI and resets
''' the licence fields to unused with a 14-day trial, so no test sees another test's first-use date
''' or settings.
''' </summary>
Public Class FormTests
    Public Sub New()
        File.Delete(Get_IniFileName())
        intUserComplet = -1
        intFreeDay = 14
    End Sub

    <Fact>
    Public Sub LicenceTrialWithDaysLeft()
        Dim f As New frmKariPass7
        f.Show()
        f.cmdTrial.PerformClick()
        Assert.Equal(0, intUserComplet)
    End Sub

    <Fact>
    Public Sub LicenceTrialOver()
        ' A first date 14 days back with intFreeDay 14 leaves 0 days, so the trial button starts
        ' disabled and clicking it must leave intUserComplet at -1.
        WritePrivateProfileString("KariPass", "FirstDate", Today.AddDays(-14).ToString("yyyyMMdd"), Get_IniFileName())
        Dim f As New frmKariPass7
        f.Show()
        Assert.False(f.cmdTrial.Enabled)
        f.cmdTrial.PerformClick()
        Assert.Equal(-1, intUserComplet)
        f.Close()
    End Sub

    <Fact>
    Public Sub LicencePasswordRefused()
        Dim f As New frmKariPass7
        f.Show()
        f.txtPass.Text = "1234-5678"
        ' The Answer must exist before the click, because the message box is modal and the click
        ' does not return until the box is closed.
        Dim box As New Answer()
        f.cmdRegist.PerformClick()
        Assert.Equal("登録", box.Caption)
        Assert.Equal(-1, intUserComplet)
        f.Close()
    End Sub

    <Fact>
    Public Sub OptionSaveAndCancel()
        Dim f As New frmOption
        f.Show()
        f.txtForder.Text = "/tmp/患者"
        f.chkZero.Checked = False
        f.cmdCancel.PerformClick()
        ' The constructor deleted the INI, so its absence shows that cancel wrote nothing.
        Assert.False(File.Exists(Get_IniFileName()))

        f = New frmOption
        f.Show()
        f.txtForder.Text = "/tmp/患者"
        f.chkZero.Checked = False
        f.cmdSave.PerformClick()
        ' Clearing the fields first makes Get_Sys prove that the values came back from the file;
        ' the unchecked box is expected to be stored as "0".
        strForderName = "" : strFileZero = ""
        Get_Sys()
        Assert.Equal("/tmp/患者", strForderName)
        Assert.Equal("0", strFileZero)
    End Sub

    <Fact>
    Public Sub OrcaApiSettingsSave()
        Dim f As New frmOption_ORCA_API
        f.Show()
        f.txtHost.Text = "weborca.example"
        f.txtPort.Text = "8443"
        f.txtUser.Text = "ormaster"
        f.txtPasswd.Text = "secret"
        f.txtP12File.Text = "/tmp/client.p12"
        f.txtP12Pass.Text = "p12secret"
        f.cmdSave.PerformClick()
        ' The second form loads the saved fields and only the host changes, so the other five
        ' values must survive a second save.
        f = New frmOption_ORCA_API
        f.Show()
        f.txtHost.Text = "weborca2.example"
        f.cmdSave.PerformClick()
        strORCA_HOST = "" : strORCA_PORT = "" : strORCA_USER = "" : strORCA_PASSWD = "" : strP12FileName = "" : strP12Password = ""
        Get_Sys_ORCAAPI()
        Get_Sys_ORCAAPI_Cloud()
        Assert.Equal({"weborca2.example", "8443", "ormaster", "secret", "/tmp/client.p12", "p12secret"}, {strORCA_HOST, strORCA_PORT, strORCA_USER, strORCA_PASSWD, strP12FileName, strP12Password})
    End Sub

    <Fact>
    Public Sub AboutShowsVersion()
        Dim f As New frmAbout2
        f.Show()
        Assert.Contains(GetType(frmAbout2).Assembly.GetName().Version.ToString(), f.lblVersion.Text)
        f.Close()
    End Sub
End Class
