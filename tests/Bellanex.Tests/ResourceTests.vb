Imports System.Reflection

Public Class ResourceTests
    ''' <summary>Every form and control of the program builds: its designer finds each resource it reads.</summary>
    <Fact>
    Public Sub EveryFormBuilds()
        Ui.Run(Sub()
                   ' The openers hand the current tab's browser to the forms through this setting.
                   Bellanex.My.MySettings.Default.CurrentGecko = Program.Start().getCurrentBrowser()
                   Dim failed As New List(Of String)
                   For Each t As Type In GetType(Bellanex.frmMain).Assembly.GetTypes()
                       If t.IsAbstract OrElse Not GetType(ContainerControl).IsAssignableFrom(t) OrElse t.GetConstructor(Type.EmptyTypes) Is Nothing Then Continue For
                       Try
                           DirectCast(Activator.CreateInstance(t), IDisposable).Dispose()
                       Catch ex As TargetInvocationException
                           failed.Add(t.Name & ": " & ex.InnerException.ToString())
                       End Try
                   Next
                   Assert.Empty(failed)
               End Sub)
    End Sub
End Class
