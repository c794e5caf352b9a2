Namespace GalreRenLiense
''' <summary>
''' Same names and shapes as the delegates in BrivoTra.UpdateGSTIN, but distinct types: a delegate
''' from one namespace does not convert to the other's, and a file importing both namespaces must
''' qualify these names to avoid ambiguity errors.
''' </summary>
<System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.4084.0")>
Public Delegate Sub ActivateProductCompletedEventHandler(ByVal sender As Object, ByVal e As ActivateProductCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.4084.0")>
Public Delegate Sub CallGetLicenseFileCompletedEventHandler(ByVal sender As Object, ByVal e As CallGetLicenseFileCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.4084.0")>
Public Delegate Sub GenerateTRCRNCompletedEventHandler(ByVal sender As Object, ByVal e As GenerateTRCRNCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.4084.0")>
Public Delegate Sub GetRegisteredUserProfileCompletedEventHandler(ByVal sender As Object, ByVal e As GetRegisteredUserProfileCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.4084.0")>
Public Delegate Sub GetTPCRNInfoCompletedEventHandler(ByVal sender As Object, ByVal e As GetTPCRNInfoCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.4084.0")>
Public Delegate Sub RegisterFreeUserCompletedEventHandler(ByVal sender As Object, ByVal e As RegisterFreeUserCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.4084.0")>
Public Delegate Sub UpdateGSTINCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateGSTINCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.4084.0")>
Public Delegate Sub UpdateProfileCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateProfileCompletedEventArgs)

''' <summary>
''' As in BrivoTra.UpdateGSTIN, this is separate from the Request variant declared next; attach each
''' handler to the matching event.
''' </summary>
<System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.4084.0")>
Public Delegate Sub UpdateRegisteredUserProfileCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateRegisteredUserProfileCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.4084.0")>
Public Delegate Sub UpdateRegisteredUserProfileRequestCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateRegisteredUserProfileRequestCompletedEventArgs)
End Namespace
