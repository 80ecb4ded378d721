Imports System.IO
Imports System.Reflection

''' <summary>
''' Stands in for the Windows service manager: "mono ServiceHost.exe DalneNexScheduler.exe" runs the
''' service's OnStart in the install folder (BaseDirectory ending in a separator, which mono-service
''' drops) and its OnStop when a line (or end of input) comes on standard input.
''' </summary>
Module ServiceHost
    Sub Main(ByVal args() As String)
        Dim service As Object = Activator.CreateInstance(Assembly.LoadFrom(Path.GetFullPath(args(0))).GetTypes().First(Function(t) t.IsSubclassOf(GetType(ServiceProcess.ServiceBase))))
        Dim run As Func(Of String, Object(), Object) = Function(name, a) service.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(service, a)
        run("OnStart", {args.Skip(1).ToArray()})
        Console.WriteLine(CType(service, ServiceProcess.ServiceBase).ServiceName & " started; press Enter to stop it.")
        Console.ReadLine()
        run("OnStop", {})
    End Sub
End Module
