Imports System.IO

' The player and the parts that start it run here as in the program, in a domain whose folder ends
' with a separator: frmPlayer finds its libraries as BaseDirectory & name, and the test runner's own
' domain leaves that separator off.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

Friend Module ProgramFolder

    ''' <summary>
    ''' Runs dlg in a new domain based on the program folder and returns what it left under "result".
    ''' </summary>
    Friend Function RunInProgramFolder(ByVal dlg As CrossAppDomainDelegate) As Object
        Dim setup As New AppDomainSetup With {.ApplicationBase = AppDomain.CurrentDomain.BaseDirectory.TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar}
        Dim dom As AppDomain = AppDomain.CreateDomain("DAmp", Nothing, setup)
        Try
            dom.DoCallBack(dlg)
            Return dom.GetData("result")
        Finally
            AppDomain.Unload(dom)
        End Try
    End Function
End Module
