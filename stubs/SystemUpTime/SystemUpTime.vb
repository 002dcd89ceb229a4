' Stand-in for Windows' "System Up Time" performance counter, which Mono lacks. Mono's counters
' live inside one process, so this registers the category "System" here, sets the counter from
' /proc/uptime every second and runs the program named by the first argument in this process.
Module SystemUpTime
    <STAThread()>
    Sub Main(ByVal args As String())
        Dim counters As New CounterCreationDataCollection
        counters.Add(New CounterCreationData("System Up Time", "", PerformanceCounterType.NumberOfItems64))
        PerformanceCounterCategory.Create("System", "", PerformanceCounterCategoryType.SingleInstance, counters)
        Dim upTime As New PerformanceCounter("System", "System Up Time", False)
        Dim clock As New Threading.Timer(Sub() upTime.RawValue = CLng(Val(File.ReadAllText("/proc/uptime").Split(" "c)(0))), Nothing, 0, 1000)
        Dim program As String = Path.GetFullPath(args(0))
        Dim setup As New AppDomainSetup With {.ApplicationBase = Path.GetDirectoryName(program)}
        AppDomain.CreateDomain("GAShutdown", Nothing, setup).ExecuteAssembly(program)
        GC.KeepAlive(clock)
    End Sub
End Module
