Namespace My

    Partial Friend Class MyApplication

        ' Started by a path written with backslashes, as the installer starts this program
        ' (StartupPath & "\TaxPro EnterPrize.exe"), Mono takes the folder above for the application's
        ' base and reads no .exe.config: the assemblies beside the program, System.Resources.Extensions
        ' (which the form resources name in version 4.0.0.0) among them, are then found here.
        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            AddHandler AppDomain.CurrentDomain.AssemblyResolve, AddressOf AssemblyBesideProgram
        End Sub

        Private Function AssemblyBesideProgram(ByVal sender As Object, ByVal e As ResolveEventArgs) As Reflection.Assembly
            Dim strFile As String = IO.Path.Combine(System.Windows.Forms.Application.StartupPath, New Reflection.AssemblyName(e.Name).Name & ".dll")
            If IO.File.Exists(strFile) Then Return Reflection.Assembly.LoadFrom(strFile)
            Return Nothing
        End Function
    End Class
End Namespace
