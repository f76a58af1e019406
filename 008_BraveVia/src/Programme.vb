''' <summary>
''' The program's entry: the updater's start is Main.b, run on the single-threaded apartment it asks for.
''' </summary>
Module Programme
    <STAThread()>
    Sub Main()
        Global.BraveVia.Main.b()
    End Sub
End Module
