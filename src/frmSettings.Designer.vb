<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettings
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSettings))
        Me.lblRC_path = New System.Windows.Forms.Label()
        Me.lblSCCM_server_name = New System.Windows.Forms.Label()
        Me.grpSQL_params = New System.Windows.Forms.GroupBox()
        Me.txtSCCM_Pwd = New System.Windows.Forms.TextBox()
        Me.lblSCCM_Pwd = New System.Windows.Forms.Label()
        Me.txtSCCM_Login = New System.Windows.Forms.TextBox()
        Me.lblSCCM_Login = New System.Windows.Forms.Label()
        Me.chkIsWinAutentification = New System.Windows.Forms.CheckBox()
        Me.txtSCCM_Database = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtSCCM_server_name = New System.Windows.Forms.TextBox()
        Me.chkAutoConnectAfterSearch = New System.Windows.Forms.CheckBox()
        Me.chkPC_searchFirst = New System.Windows.Forms.CheckBox()
        Me.txtRC_path = New System.Windows.Forms.TextBox()
        Me.MyApplicationBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.SCCM_HelpProvider = New System.Windows.Forms.HelpProvider()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.btnOpenFile = New System.Windows.Forms.Button()
        Me.grpSQL_params.SuspendLayout()
        CType(Me.MyApplicationBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblRC_path
        '
        Me.lblRC_path.AutoSize = True
        Me.lblRC_path.Location = New System.Drawing.Point(12, 9)
        Me.lblRC_path.Name = "lblRC_path"
        Me.lblRC_path.Size = New System.Drawing.Size(111, 13)
        Me.lblRC_path.TabIndex = 0
        Me.lblRC_path.Text = "Утилита управления"
        '
        'lblSCCM_server_name
        '
        Me.lblSCCM_server_name.AutoSize = True
        Me.lblSCCM_server_name.Location = New System.Drawing.Point(16, 22)
        Me.lblSCCM_server_name.Name = "lblSCCM_server_name"
        Me.lblSCCM_server_name.Size = New System.Drawing.Size(98, 13)
        Me.lblSCCM_server_name.TabIndex = 2
        Me.lblSCCM_server_name.Text = "Имя SQL-сервера"
        '
        'grpSQL_params
        '
        Me.grpSQL_params.Controls.Add(Me.txtSCCM_Pwd)
        Me.grpSQL_params.Controls.Add(Me.lblSCCM_Pwd)
        Me.grpSQL_params.Controls.Add(Me.txtSCCM_Login)
        Me.grpSQL_params.Controls.Add(Me.lblSCCM_Login)
        Me.grpSQL_params.Controls.Add(Me.chkIsWinAutentification)
        Me.grpSQL_params.Controls.Add(Me.txtSCCM_Database)
        Me.grpSQL_params.Controls.Add(Me.Label1)
        Me.grpSQL_params.Controls.Add(Me.txtSCCM_server_name)
        Me.grpSQL_params.Controls.Add(Me.lblSCCM_server_name)
        Me.grpSQL_params.Location = New System.Drawing.Point(9, 55)
        Me.grpSQL_params.Name = "grpSQL_params"
        Me.grpSQL_params.Size = New System.Drawing.Size(447, 97)
        Me.grpSQL_params.TabIndex = 6
        Me.grpSQL_params.TabStop = False
        Me.grpSQL_params.Text = "Параметры соединения с БД SCCM"
        '
        'txtSCCM_Pwd
        '
        Me.txtSCCM_Pwd.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "SCCM_Pwd", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.txtSCCM_Pwd.Location = New System.Drawing.Point(329, 68)
        Me.txtSCCM_Pwd.Name = "txtSCCM_Pwd"
        Me.txtSCCM_Pwd.Size = New System.Drawing.Size(112, 20)
        Me.txtSCCM_Pwd.TabIndex = 10
        Me.txtSCCM_Pwd.Text = My.MySettings.Default.SCCM_Pwd
        '
        'lblSCCM_Pwd
        '
        Me.lblSCCM_Pwd.AutoSize = True
        Me.lblSCCM_Pwd.Location = New System.Drawing.Point(278, 71)
        Me.lblSCCM_Pwd.Name = "lblSCCM_Pwd"
        Me.lblSCCM_Pwd.Size = New System.Drawing.Size(45, 13)
        Me.lblSCCM_Pwd.TabIndex = 9
        Me.lblSCCM_Pwd.Text = "Пароль"
        '
        'txtSCCM_Login
        '
        Me.txtSCCM_Login.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "SCCM_User", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.txtSCCM_Login.Location = New System.Drawing.Point(120, 68)
        Me.txtSCCM_Login.Name = "txtSCCM_Login"
        Me.txtSCCM_Login.Size = New System.Drawing.Size(149, 20)
        Me.txtSCCM_Login.TabIndex = 8
        Me.txtSCCM_Login.Text = My.MySettings.Default.SCCM_User
        '
        'lblSCCM_Login
        '
        Me.lblSCCM_Login.AutoSize = True
        Me.lblSCCM_Login.Location = New System.Drawing.Point(76, 71)
        Me.lblSCCM_Login.Name = "lblSCCM_Login"
        Me.lblSCCM_Login.Size = New System.Drawing.Size(38, 13)
        Me.lblSCCM_Login.TabIndex = 7
        Me.lblSCCM_Login.Text = "Логин"
        '
        'chkIsWinAutentification
        '
        Me.chkIsWinAutentification.AutoSize = True
        Me.chkIsWinAutentification.Checked = My.MySettings.Default.SSCM_IsWinLogin
        Me.chkIsWinAutentification.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsWinAutentification.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "SSCM_IsWinLogin", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkIsWinAutentification.Location = New System.Drawing.Point(120, 45)
        Me.chkIsWinAutentification.Name = "chkIsWinAutentification"
        Me.chkIsWinAutentification.Size = New System.Drawing.Size(156, 17)
        Me.chkIsWinAutentification.TabIndex = 6
        Me.chkIsWinAutentification.Text = "Windows аутентификация"
        Me.chkIsWinAutentification.UseVisualStyleBackColor = True
        '
        'txtSCCM_Database
        '
        Me.txtSCCM_Database.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "SCCM_DataBase", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.txtSCCM_Database.Location = New System.Drawing.Point(329, 19)
        Me.txtSCCM_Database.Name = "txtSCCM_Database"
        Me.txtSCCM_Database.Size = New System.Drawing.Size(112, 20)
        Me.txtSCCM_Database.TabIndex = 5
        Me.txtSCCM_Database.Text = My.MySettings.Default.SCCM_DataBase
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(275, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Имя БД"
        '
        'txtSCCM_server_name
        '
        Me.txtSCCM_server_name.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "SCCMServerName", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.txtSCCM_server_name.Location = New System.Drawing.Point(120, 19)
        Me.txtSCCM_server_name.Name = "txtSCCM_server_name"
        Me.txtSCCM_server_name.Size = New System.Drawing.Size(149, 20)
        Me.txtSCCM_server_name.TabIndex = 3
        Me.txtSCCM_server_name.Text = My.MySettings.Default.SCCMServerName
        '
        'chkAutoConnectAfterSearch
        '
        Me.chkAutoConnectAfterSearch.AutoSize = True
        Me.chkAutoConnectAfterSearch.Checked = My.MySettings.Default.IsAutoConnect
        Me.chkAutoConnectAfterSearch.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAutoConnectAfterSearch.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "IsAutoConnect", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkAutoConnectAfterSearch.Location = New System.Drawing.Point(271, 32)
        Me.chkAutoConnectAfterSearch.Name = "chkAutoConnectAfterSearch"
        Me.chkAutoConnectAfterSearch.Size = New System.Drawing.Size(189, 17)
        Me.chkAutoConnectAfterSearch.TabIndex = 5
        Me.chkAutoConnectAfterSearch.Text = "Автоподключение после поиска"
        Me.chkAutoConnectAfterSearch.UseVisualStyleBackColor = True
        '
        'chkPC_searchFirst
        '
        Me.chkPC_searchFirst.AutoSize = True
        Me.chkPC_searchFirst.Checked = My.MySettings.Default.IsPC_SearchFirst
        Me.chkPC_searchFirst.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPC_searchFirst.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "IsPC_SearchFirst", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkPC_searchFirst.Location = New System.Drawing.Point(15, 32)
        Me.chkPC_searchFirst.Name = "chkPC_searchFirst"
        Me.chkPC_searchFirst.Size = New System.Drawing.Size(248, 17)
        Me.chkPC_searchFirst.TabIndex = 4
        Me.chkPC_searchFirst.Text = "Поиск по имени компьютера по умолчанию"
        Me.chkPC_searchFirst.UseVisualStyleBackColor = True
        '
        'txtRC_path
        '
        Me.txtRC_path.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "strRC_Path", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.txtRC_path.Location = New System.Drawing.Point(129, 6)
        Me.txtRC_path.Name = "txtRC_path"
        Me.txtRC_path.Size = New System.Drawing.Size(286, 20)
        Me.txtRC_path.TabIndex = 1
        Me.txtRC_path.Text = My.MySettings.Default.strRC_Path
        '
        'MyApplicationBindingSource
        '
        Me.MyApplicationBindingSource.DataSource = GetType(My.MyApplication)
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'btnOpenFile
        '
        Me.btnOpenFile.Location = New System.Drawing.Point(421, 4)
        Me.btnOpenFile.Name = "btnOpenFile"
        Me.btnOpenFile.Size = New System.Drawing.Size(29, 23)
        Me.btnOpenFile.TabIndex = 7
        Me.btnOpenFile.Text = "..."
        Me.btnOpenFile.UseVisualStyleBackColor = True
        '
        'frmSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(468, 156)
        Me.Controls.Add(Me.btnOpenFile)
        Me.Controls.Add(Me.grpSQL_params)
        Me.Controls.Add(Me.chkAutoConnectAfterSearch)
        Me.Controls.Add(Me.chkPC_searchFirst)
        Me.Controls.Add(Me.txtRC_path)
        Me.Controls.Add(Me.lblRC_path)
        Me.SCCM_HelpProvider.SetHelpKeyword(Me, "210")
        Me.SCCM_HelpProvider.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSettings"
        Me.SCCM_HelpProvider.SetShowHelp(Me, True)
        Me.Text = "Настройки"
        Me.grpSQL_params.ResumeLayout(False)
        Me.grpSQL_params.PerformLayout()
        CType(Me.MyApplicationBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblRC_path As System.Windows.Forms.Label
    Friend WithEvents txtRC_path As System.Windows.Forms.TextBox
    Friend WithEvents lblSCCM_server_name As System.Windows.Forms.Label
    Friend WithEvents txtSCCM_server_name As System.Windows.Forms.TextBox
    Friend WithEvents chkPC_searchFirst As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoConnectAfterSearch As System.Windows.Forms.CheckBox
    Friend WithEvents grpSQL_params As System.Windows.Forms.GroupBox
    Friend WithEvents txtSCCM_Database As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MyApplicationBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents chkIsWinAutentification As System.Windows.Forms.CheckBox
    Friend WithEvents txtSCCM_Pwd As System.Windows.Forms.TextBox
    Friend WithEvents lblSCCM_Pwd As System.Windows.Forms.Label
    Friend WithEvents txtSCCM_Login As System.Windows.Forms.TextBox
    Friend WithEvents lblSCCM_Login As System.Windows.Forms.Label
    Friend WithEvents SCCM_HelpProvider As System.Windows.Forms.HelpProvider
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnOpenFile As System.Windows.Forms.Button
End Class
