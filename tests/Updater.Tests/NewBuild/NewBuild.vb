' A second build of CALRENO.exe for the updater test to serve: started, it writes its arguments to started.txt beside itself.
Module NewBuild
    Sub Main(args As String())
        IO.File.WriteAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "started.txt"), String.Join(" ", args))
    End Sub
End Module
