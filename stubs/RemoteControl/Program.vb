' Stand-in for SCCM's remote-control viewer, which commands other machines and is not rebuilt.
' SCCM поиск starts it with the computer and \\server\; it adds them as one line to rc.log
' beside itself and exits.
Module Program

    Sub Main(ByVal args As String())
        IO.File.AppendAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "rc.log"), String.Join(" ", args) & Environment.NewLine)
    End Sub

End Module
