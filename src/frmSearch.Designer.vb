<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSearch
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSearch))
        Me.rbUser_search = New System.Windows.Forms.RadioButton()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.tsmiSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.СправкаToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ПомошьToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ОПрограммеToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbPC_user_search = New System.Windows.Forms.RadioButton()
        Me.txtSearchValue = New System.Windows.Forms.TextBox()
        Me.dgvClients = New System.Windows.Forms.DataGridView()
        Me.cmdConnect = New System.Windows.Forms.Button()
        Me.cmdSearch = New System.Windows.Forms.Button()
        Me.SCCM_HelpProvider = New System.Windows.Forms.HelpProvider()
        Me.FrmSearchBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvClients, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FrmSearchBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rbUser_search
        '
        Me.rbUser_search.AutoSize = True
        Me.rbUser_search.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.FrmSearchBindingSource, "SearchType", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.rbUser_search.Location = New System.Drawing.Point(106, 19)
        Me.rbUser_search.Name = "rbUser_search"
        Me.rbUser_search.Size = New System.Drawing.Size(113, 17)
        Me.rbUser_search.TabIndex = 1
        Me.rbUser_search.TabStop = True
        Me.rbUser_search.Tag = "USER"
        Me.rbUser_search.Text = "по пользователю"
        Me.rbUser_search.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiSettings, Me.СправкаToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(347, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'tsmiSettings
        '
        Me.tsmiSettings.Image = My.Resources.Resources.process
        Me.tsmiSettings.Name = "tsmiSettings"
        Me.tsmiSettings.Size = New System.Drawing.Size(95, 20)
        Me.tsmiSettings.Text = "Настройки"
        '
        'СправкаToolStripMenuItem
        '
        Me.СправкаToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ПомошьToolStripMenuItem, Me.ОПрограммеToolStripMenuItem})
        Me.СправкаToolStripMenuItem.Name = "СправкаToolStripMenuItem"
        Me.СправкаToolStripMenuItem.Size = New System.Drawing.Size(65, 20)
        Me.СправкаToolStripMenuItem.Text = "Справка"
        '
        'ПомошьToolStripMenuItem
        '
        Me.ПомошьToolStripMenuItem.Image = My.Resources.Resources.help
        Me.ПомошьToolStripMenuItem.Name = "ПомошьToolStripMenuItem"
        Me.ПомошьToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.ПомошьToolStripMenuItem.Text = "Помощь"
        '
        'ОПрограммеToolStripMenuItem
        '
        Me.ОПрограммеToolStripMenuItem.Name = "ОПрограммеToolStripMenuItem"
        Me.ОПрограммеToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.ОПрограммеToolStripMenuItem.Text = "О программе"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GroupBox1.Controls.Add(Me.rbUser_search)
        Me.GroupBox1.Controls.Add(Me.rbPC_user_search)
        Me.GroupBox1.Location = New System.Drawing.Point(62, 27)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(225, 49)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Тип поиска"
        '
        'rbPC_user_search
        '
        Me.rbPC_user_search.AutoSize = True
        Me.rbPC_user_search.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.FrmSearchBindingSource, "SearchType", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.rbPC_user_search.Location = New System.Drawing.Point(6, 19)
        Me.rbPC_user_search.Name = "rbPC_user_search"
        Me.rbPC_user_search.Size = New System.Drawing.Size(89, 17)
        Me.rbPC_user_search.TabIndex = 0
        Me.rbPC_user_search.TabStop = True
        Me.rbPC_user_search.Tag = "PC"
        Me.rbPC_user_search.Text = "по имени PC"
        Me.rbPC_user_search.UseVisualStyleBackColor = True
        '
        'txtSearchValue
        '
        Me.txtSearchValue.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.SCCM_HelpProvider.SetHelpKeyword(Me.txtSearchValue, "190")
        Me.SCCM_HelpProvider.SetHelpNavigator(Me.txtSearchValue, System.Windows.Forms.HelpNavigator.TopicId)
        Me.SCCM_HelpProvider.SetHelpString(Me.txtSearchValue, "")
        Me.txtSearchValue.Location = New System.Drawing.Point(9, 82)
        Me.txtSearchValue.Name = "txtSearchValue"
        Me.SCCM_HelpProvider.SetShowHelp(Me.txtSearchValue, True)
        Me.txtSearchValue.Size = New System.Drawing.Size(326, 20)
        Me.txtSearchValue.TabIndex = 1
        '
        'dgvClients
        '
        Me.dgvClients.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvClients.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvClients.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvClients.Location = New System.Drawing.Point(9, 137)
        Me.dgvClients.Name = "dgvClients"
        Me.dgvClients.Size = New System.Drawing.Size(326, 173)
        Me.dgvClients.TabIndex = 3
        '
        'cmdConnect
        '
        Me.cmdConnect.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdConnect.Image = My.Resources.Resources.computers
        Me.cmdConnect.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdConnect.Location = New System.Drawing.Point(177, 108)
        Me.cmdConnect.Name = "cmdConnect"
        Me.cmdConnect.Size = New System.Drawing.Size(97, 23)
        Me.cmdConnect.TabIndex = 4
        Me.cmdConnect.Text = "Соединение"
        Me.cmdConnect.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdConnect.UseVisualStyleBackColor = True
        '
        'cmdSearch
        '
        Me.cmdSearch.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdSearch.Image = My.Resources.Resources.search
        Me.cmdSearch.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSearch.Location = New System.Drawing.Point(74, 108)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Size = New System.Drawing.Size(97, 23)
        Me.cmdSearch.TabIndex = 3
        Me.cmdSearch.Text = "Поиск"
        Me.cmdSearch.UseVisualStyleBackColor = True
        '
        'SCCM_HelpProvider
        '
        Me.SCCM_HelpProvider.HelpNamespace = "C:\Users\operator.DOMAIN\Documents\Visual Studio 2005\Projects\WindowsApplication2\Windo" & _
            "wsApplication2\bin\Release\sccm-search.chm"
        '
        'FrmSearchBindingSource
        '
        Me.FrmSearchBindingSource.DataSource = GetType(frmSearch)
        '
        'frmSearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(347, 322)
        Me.Controls.Add(Me.dgvClients)
        Me.Controls.Add(Me.cmdConnect)
        Me.Controls.Add(Me.cmdSearch)
        Me.Controls.Add(Me.txtSearchValue)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.SCCM_HelpProvider.SetHelpKeyword(Me, "190")
        Me.SCCM_HelpProvider.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        Me.SCCM_HelpProvider.SetHelpString(Me, "")
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(363, 360)
        Me.Name = "frmSearch"
        Me.SCCM_HelpProvider.SetShowHelp(Me, True)
        Me.Text = "SCCM поиск"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dgvClients, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FrmSearchBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents tsmiSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Private WithEvents rbPC_user_search As System.Windows.Forms.RadioButton
    Private WithEvents FrmSearchBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents txtSearchValue As System.Windows.Forms.TextBox
    Friend WithEvents cmdSearch As System.Windows.Forms.Button
    Friend WithEvents cmdConnect As System.Windows.Forms.Button
    Friend WithEvents dgvClients As System.Windows.Forms.DataGridView
    Friend WithEvents rbUser_search As System.Windows.Forms.RadioButton
    Friend WithEvents СправкаToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ПомошьToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ОПрограммеToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SCCM_HelpProvider As System.Windows.Forms.HelpProvider

End Class
