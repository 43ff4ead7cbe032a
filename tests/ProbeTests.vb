Public Class ProbeTests
    <Fact>
    Public Sub Probe()
        Console.Error.WriteLine("DIR=" & Breakfirst.My.MyProject.Application.Info.DirectoryPath)
        Console.Error.WriteLine("ENTRY=" & If(Reflection.Assembly.GetEntryAssembly() Is Nothing, "none", Reflection.Assembly.GetEntryAssembly().Location))
        Console.Error.WriteLine("THREAD=" & Threading.Thread.CurrentThread.GetApartmentState().ToString())
        Assert.True(True)
    End Sub
End Class
