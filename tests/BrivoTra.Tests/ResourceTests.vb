Imports System.Reflection
Imports System.Resources

''' <summary>The resources the forms' designer parts and My.Resources read are there, so every screen opens.</summary>
<Collection("Program")>
Public Class ResourceTests

    Private Shared Function IsResourceError(ex As Exception) As Boolean
        While ex IsNot Nothing
            If TypeOf ex Is MissingManifestResourceException OrElse TypeOf ex Is MissingSatelliteAssemblyException Then Return True
            ' A resource of another type than the designer casts it to.
            If TypeOf ex Is InvalidCastException AndAlso ex.StackTrace IsNot Nothing AndAlso ex.StackTrace.Contains("InitializeComponent") Then Return True
            If ex.StackTrace IsNot Nothing AndAlso ex.StackTrace.Contains("System.Resources.") Then Return True
            ex = ex.InnerException
        End While
        Return False
    End Function

    ''' <summary>Every form of the program (those the menus and the start open among them) is created and
    ''' disposed without a resource error; the images My.Resources hands out are all there.</summary>
    <Fact>
    Public Sub EveryFormIsCreatedWithItsResources()
        NewDatabase()
        Dim program = GetType(BrivoTra.frmTaxProMainForm).Assembly
        Dim forms = program.GetTypes().Where(Function(t) GetType(Form).IsAssignableFrom(t) AndAlso Not t.IsAbstract AndAlso
                                                 t.GetConstructor(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic, Nothing, Type.EmptyTypes, Nothing) IsNot Nothing).ToList()
        Assert.Contains(forms, Function(t) t.Name = "frmTaxProMainForm")
        Assert.Contains(forms, Function(t) t.Name = "frmLogin")
        Dim failed As New List(Of String)
        For Each t In forms
            Answering(Sub()
                          Try
                              DirectCast(Activator.CreateInstance(t, True), Form).Dispose()
                          Catch ex As Exception
                              If IsResourceError(ex) Then failed.Add(t.Name & ": " & ex.GetBaseException().Message)
                          End Try
                      End Sub)
        Next
        Assert.Empty(failed)
        Assert.True(program.GetManifestResourceNames().Contains("BrivoTra.frmTaxProMainForm.resources"))
        For Each p In GetType(BrivoTra.My.Resources.Resources).GetProperties(BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic)
            If p.PropertyType Is GetType(Drawing.Bitmap) OrElse p.PropertyType Is GetType(Drawing.Icon) Then Assert.True(p.GetValue(Nothing) IsNot Nothing, p.Name)
        Next
    End Sub
End Class
