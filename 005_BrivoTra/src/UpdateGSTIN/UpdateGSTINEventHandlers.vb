' Declares one completion delegate per asynchronous operation, each typed to the matching
' EventArgs class in this namespace. A handler therefore receives the sender plus an argument
' whose Result is already an XmlNode getter for that operation. Handler signatures must match
' these exactly.
Namespace UpdateGSTIN
''' <summary>
''' A method attached through this delegate receives ActivateProductCompletedEventArgs. Reading
''' e.Result inside it throws if the call failed or was cancelled.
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

''' <summary>
''' The UpdateGSTIN delegate follows the same rule: its e parameter is only that operation's
''' argument type.
''' </summary>
<System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.4084.0")>
Public Delegate Sub UpdateGSTINCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateGSTINCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.4084.0")>
Public Delegate Sub UpdateProfileCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateProfileCompletedEventArgs)

''' <summary>
''' This delegate and the Request variant below take different argument types, so each handler must
''' be attached to the event whose arguments it expects.
''' </summary>
<System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.4084.0")>
Public Delegate Sub UpdateRegisteredUserProfileCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateRegisteredUserProfileCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.4084.0")>
Public Delegate Sub UpdateRegisteredUserProfileRequestCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateRegisteredUserProfileRequestCompletedEventArgs)
End Namespace
