<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class FormsTests

    <Test>
    Public Sub SettingsDialogSwitchesLoginAndOpensFileDialogAtCurrentPath()
        Dim search As New frmSearch()
        Dim loginOnWin, loginOff, pwdOff As Boolean
        Dim folder As String = Nothing, fileName As String = Nothing
        OnDialog("frmSettings", Sub(f)
                                    Dim settings = DirectCast(f, frmSettings)
                                    settings.chkIsWinAutentification.Checked = True
                                    loginOnWin = settings.txtSCCM_Login.Enabled
                                    settings.chkIsWinAutentification.Checked = False
                                    loginOff = settings.txtSCCM_Login.Enabled
                                    pwdOff = settings.txtSCCM_Pwd.Enabled
                                    settings.txtRC_path.Text = "C:\Tools\rc.exe"
                                    OnDialog("DialogForm", Sub(d)
                                                               folder = settings.OpenFileDialog1.InitialDirectory
                                                               fileName = settings.OpenFileDialog1.FileName
                                                               d.Close()
                                                           End Sub)
                                    settings.btnOpenFile.PerformClick()
                                    settings.Close()
                                End Sub)
        search.tsmiSettings.PerformClick()
        search.Close()

        Assert.That(loginOnWin, [Is].False)
        Assert.That(loginOff And pwdOff, [Is].True)
        Assert.That(folder, [Is].EqualTo("C:\Tools"))
        Assert.That(fileName, [Is].EqualTo("rc.exe"))
    End Sub

    <Test>
    Public Sub WindowComesBackWhereItWasClosed()
        Dim first As New frmSearch()
        first.Show()
        first.Location = New Drawing.Point(120, 90)
        first.Size = New Drawing.Size(500, 420)
        first.Close()

        Dim second As New frmSearch()
        Assert.That(second.StartPosition, [Is].EqualTo(FormStartPosition.Manual))
        Assert.That(second.Location, [Is].EqualTo(New Drawing.Point(120, 90)))
        Assert.That(second.Size, [Is].EqualTo(New Drawing.Size(500, 420)))

        ' A position off the left edge is not restored.
        SCCM_search.My.MySettings.Default.MainFormPositionLeft = -8
        Assert.That(New frmSearch().StartPosition, [Is].EqualTo(FormStartPosition.CenterScreen))
    End Sub

    <Test>
    Public Sub AboutBoxOpensFromItsMenuItem()
        Dim search As New frmSearch()
        Dim title As String = Nothing
        OnDialog("frmAbout", Sub(f)
                                 title = f.Text
                                 DirectCast(f, frmAbout).OKButton.PerformClick()
                             End Sub)
        search.ОПрограммеToolStripMenuItem.PerformClick()
        search.Close()

        Assert.That(title, [Is].EqualTo("О программе"))
    End Sub

    <Test>
    Public Sub HelpFileIsBuiltBesideTheExecutable()
        Dim helpFile As String = New frmSearch().SCCM_HelpProvider.HelpNamespace.Replace("\", "/")
        Assert.That(IO.Path.GetDirectoryName(helpFile), [Is].EqualTo(IO.Path.GetDirectoryName(GetType(frmSearch).Assembly.Location)))
        Assert.That(IO.File.Exists(helpFile), [Is].True)
    End Sub

End Class
