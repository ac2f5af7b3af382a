Namespace My
    
    'ПРИМЕЧАНИЕ. Этот файл создан автоматически; не изменяйте его вручную. Для изменения
    ' используйте конструктор проектов.
    Partial Friend Class MyApplication
        
        <Global.System.Diagnostics.DebuggerStepThroughAttribute()>  _
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = false
            Me.EnableVisualStyles = true
            Me.SaveMySettingsOnExit = true
            Me.ShutDownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub
        
        'A search text on the command line is searched at once.
        <Global.System.Diagnostics.DebuggerStepThroughAttribute()>  _
        Protected Overrides Sub OnCreateMainForm()
            If Me.CommandLineArgs.Count > 0 Then
                Me.MainForm = New Global.SCCM_search.frmSearch(String.Join(" ", Me.CommandLineArgs))
            Else
                Me.MainForm = Global.SCCM_search.frmSearch
            End If
        End Sub
    End Class
End Namespace
