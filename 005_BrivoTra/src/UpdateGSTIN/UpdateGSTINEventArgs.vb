' Carries the outcome of asynchronous service calls to completion handlers, with one class per
' operation. Each constructor passes the error, the cancel flag and the caller's state to
' AsyncCompletedEventArgs and keeps the raw results array. Result first rethrows any failure or
' cancellation, then returns element 0 of that array cast to XmlNode. All ten classes are
' identical apart from their names, so a change to the pattern in one applies equally to the
' others.
Imports System.ComponentModel

Namespace UpdateGSTIN
''' <summary>
''' DesignerCategory("code") makes the designer open this class as code rather than as a component
''' surface. DebuggerStepThrough makes the debugger step over its members.
''' </summary>
<System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.4084.0"),
 DebuggerStepThrough(),
 DesignerCategory("code")>
Public Class CallGetLicenseFileCompletedEventArgs
    Inherits AsyncCompletedEventArgs

    ''' <summary>
    ''' Only element 0 of this array is ever read. An empty array makes Result throw
    ''' IndexOutOfRangeException, and a Nothing array makes it throw NullReferenceException.
    ''' </summary>
    Private results() As Object

    ''' <summary>
    ''' The constructor is Friend, so only code in this assembly can create these objects. The array
    ''' is stored by reference, not copied, so later changes to its contents show through Result.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As System.Xml.XmlNode
        Get
            ' RaiseExceptionIfNecessary throws a TargetInvocationException wrapping Error when
            ' Error is set, or InvalidOperationException when Cancelled is True. Result is
            ' therefore readable only after a successful call, and a handler should check e.Error
            ' and e.Cancelled before touching it.
            Me.RaiseExceptionIfNecessary()
            ' If element 0 is Nothing, Result returns Nothing. If it holds an object that is not
            ' an XmlNode, the cast throws InvalidCastException.
            Return CType(Me.results(0), System.Xml.XmlNode)
        End Get
    End Property
End Class

''' <summary>
''' This class follows the same pattern for the UpdateGSTIN operation, and its handler delegate is
''' declared in the handlers file of this namespace.
''' </summary>
<System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.4084.0"),
 DebuggerStepThrough(),
 DesignerCategory("code")>
Public Class UpdateGSTINCompletedEventArgs
    Inherits AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As System.Xml.XmlNode
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(0), System.Xml.XmlNode)
        End Get
    End Property
End Class

''' <summary>
''' Each class is distinct even though its shape is shared, so a handler typed for one operation's
''' arguments cannot receive another's.
''' </summary>
<System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.4084.0"),
 DebuggerStepThrough(),
 DesignerCategory("code")>
Public Class ActivateProductCompletedEventArgs
    Inherits AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As System.Xml.XmlNode
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(0), System.Xml.XmlNode)
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.4084.0"),
 DebuggerStepThrough(),
 DesignerCategory("code")>
Public Class GetTPCRNInfoCompletedEventArgs
    Inherits AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As System.Xml.XmlNode
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(0), System.Xml.XmlNode)
        End Get
    End Property
End Class

''' <summary>
''' For UpdateProfile, as for every class here, Result gives back the raw XmlNode; interpreting its
''' contents is left to the handler.
''' </summary>
<System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.4084.0"),
 DebuggerStepThrough(),
 DesignerCategory("code")>
Public Class UpdateProfileCompletedEventArgs
    Inherits AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As System.Xml.XmlNode
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(0), System.Xml.XmlNode)
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.4084.0"),
 DebuggerStepThrough(),
 DesignerCategory("code")>
Public Class GenerateTRCRNCompletedEventArgs
    Inherits AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As System.Xml.XmlNode
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(0), System.Xml.XmlNode)
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.4084.0"),
 DebuggerStepThrough(),
 DesignerCategory("code")>
Public Class RegisterFreeUserCompletedEventArgs
    Inherits AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        ' As in every constructor here, the results array is kept without checking its length or
        ' contents, so any problem surfaces only when Result is read.
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As System.Xml.XmlNode
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(0), System.Xml.XmlNode)
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.4084.0"),
 DebuggerStepThrough(),
 DesignerCategory("code")>
Public Class GetRegisteredUserProfileCompletedEventArgs
    Inherits AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As System.Xml.XmlNode
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(0), System.Xml.XmlNode)
        End Get
    End Property
End Class

''' <summary>
''' This Request variant is a separate type from UpdateRegisteredUserProfileCompletedEventArgs
''' below, and each is paired with its own delegate.
''' </summary>
<System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.4084.0"),
 DebuggerStepThrough(),
 DesignerCategory("code")>
Public Class UpdateRegisteredUserProfileRequestCompletedEventArgs
    Inherits AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As System.Xml.XmlNode
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(0), System.Xml.XmlNode)
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.4084.0"),
 DebuggerStepThrough(),
 DesignerCategory("code")>
Public Class UpdateRegisteredUserProfileCompletedEventArgs
    Inherits AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        ' The exception and cancel flag were already handed to the base class, so only the results
        ' array is stored locally.
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As System.Xml.XmlNode
        Get
            Me.RaiseExceptionIfNecessary()
            ' The last class ends the same way: error and cancellation checks first, then the
            ' element-0 cast.
            Return CType(Me.results(0), System.Xml.XmlNode)
        End Get
    End Property
End Class

End Namespace
