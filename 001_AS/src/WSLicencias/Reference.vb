' Wraps a remote SOAP service so the rest of the program can call its operations as ordinary
' methods of one class built on SoapHttpClientProtocol. Each operation is offered three ways: a
' blocking method that calls Invoke with the operation name and an argument array, an Async
' overload pair that caches a SendOrPostCallback and calls InvokeAsync, and a private handler that
' turns the InvokeCompletedEventArgs into a typed Completed event. The constructor reads the
' endpoint from application settings and turns on default credentials only for a localhost
' endpoint on a port of 1024 or higher. The shadowed Url and UseDefaultCredentials properties
' share a flag so that a later URL change can undo that automatic choice, but never one the caller
' made.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WSLicencias
    
    ''' <summary>
    ''' The binding name ties these methods to one binding of the service description, and
    ''' DebuggerStepThrough makes the debugger step over every member instead of into it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="AbonadosRCSoap", [Namespace]:="http://www.melrilia.com.ar/WebServiceMelrilia/")>  _
    Public Class AbonadosRC
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' One callback field per operation: each stays Nothing until the first asynchronous call
        ''' of that operation, is then created once, and is reused for every later call of the same
        ''' operation.
        ''' </summary>
        Private HelloWorldOperationCompleted As System.Threading.SendOrPostCallback
        
        Private INSERT_TABLA_ABONADOSOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UPDATE_TABLA_ABONADOSOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DELETE_TABLA_ABONADOSOperationCompleted As System.Threading.SendOrPostCallback
        
        Private EXISTE_TABLA_ABONADOSOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UPDATE_TABLA_ABONADOS_FECHA_VENCE_LICENCIA_USOOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UPDATE_TABLA_ABONADOS_NUMERO_CLIENTEOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SELECT_TABLA_ABONADOS_FECHA_VENCE_LICENCIA_USOOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SELECT_TABLA_ABONADOS_NUMERO_CLIENTEOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SELECT_TABLA_ABONADOS_DATAROWOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SELECT_TABLA_ABONADOS_DATATABLEOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only while default credentials were switched on automatically for a local
        ''' endpoint; any explicit assignment, or a non-local starting endpoint, sets it True, and
        ''' from then on the Url setter leaves credentials alone.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Sets up the endpoint and the credential flag; the Url assignment comes first so the flag
        ''' is decided from the endpoint actually in use.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' Assigning through the shadowing Url property rather than MyBase.Url sends the
            ' settings value through the setter's credential check before the flag below is set.
            Me.Url = Global.[AS].My.MySettings.Default.RI_WSLicencias_AbonadosRC
            ' Example: a localhost host on port 8080 passes the test, so default credentials go on
            ' and the flag stays False; a localhost host on port 80, or any other host, fails it
            ' and the else branch runs.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local endpoint the credentials keep the base class value, and marking
                ' the flag True stops the Url setter from ever changing them later.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so that leaving a local endpoint also withdraws the default
        ''' credentials that were only granted because the endpoint was local.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three must hold: the current URL is local, the credentials were set
                ' automatically, and the new URL is not local. Moving from localhost port 5000 to
                ' a remote host clears them; moving from localhost port 5000 to localhost port
                ' 6000 keeps them.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly, not Me.UseDefaultCredentials, so the flag
                    ' stays False and is not mistaken for a caller's explicit choice.
                    MyBase.UseDefaultCredentials = false
                End If
                ' Assigned only after the check, because the check must read the old value through
                ' MyBase.Url.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows the base property only to record that the caller made a choice.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Any assignment, including False, marks the choice as explicit, so the Url setter
                ' will not override it afterwards.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' These events are raised only from the matching private handlers below, which InvokeAsync
        ''' calls through the cached callback fields once a call finishes, fails or is cancelled.
        ''' </summary>
        Public Event HelloWorldCompleted As HelloWorldCompletedEventHandler
        
        Public Event INSERT_TABLA_ABONADOSCompleted As INSERT_TABLA_ABONADOSCompletedEventHandler
        
        Public Event UPDATE_TABLA_ABONADOSCompleted As UPDATE_TABLA_ABONADOSCompletedEventHandler
        
        Public Event DELETE_TABLA_ABONADOSCompleted As DELETE_TABLA_ABONADOSCompletedEventHandler
        
        Public Event EXISTE_TABLA_ABONADOSCompleted As EXISTE_TABLA_ABONADOSCompletedEventHandler
        
        Public Event UPDATE_TABLA_ABONADOS_FECHA_VENCE_LICENCIA_USOCompleted As UPDATE_TABLA_ABONADOS_FECHA_VENCE_LICENCIA_USOCompletedEventHandler
        
        Public Event UPDATE_TABLA_ABONADOS_NUMERO_CLIENTECompleted As UPDATE_TABLA_ABONADOS_NUMERO_CLIENTECompletedEventHandler
        
        Public Event SELECT_TABLA_ABONADOS_FECHA_VENCE_LICENCIA_USOCompleted As SELECT_TABLA_ABONADOS_FECHA_VENCE_LICENCIA_USOCompletedEventHandler
        
        Public Event SELECT_TABLA_ABONADOS_NUMERO_CLIENTECompleted As SELECT_TABLA_ABONADOS_NUMERO_CLIENTECompletedEventHandler
        
        Public Event SELECT_TABLA_ABONADOS_DATAROWCompleted As SELECT_TABLA_ABONADOS_DATAROWCompletedEventHandler
        
        Public Event SELECT_TABLA_ABONADOS_DATATABLECompleted As SELECT_TABLA_ABONADOS_DATATABLECompletedEventHandler
        
        ''' <summary>
        ''' The attribute fixes the SOAP action, the request and response namespaces, and literal
        ''' wrapped messages; with wrapped style the parameter names become the XML element names,
        ''' so renaming a parameter changes what is sent.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.melrilia.com.ar/WebServiceMelrilia/HelloWorld", RequestNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", ResponseNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HelloWorld() As String
            ' New Object(-1) {} is an empty array, since -1 is its upper bound, so the request
            ' carries no arguments; results(0) holds the single return value.
            Dim results() As Object = Me.Invoke("HelloWorld", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Convenience overload for callers that do not need to tell concurrent calls apart; it
        ''' passes Nothing as userState.
        ''' </summary>
        Public Overloads Sub HelloWorldAsync()
            Me.HelloWorldAsync(Nothing)
        End Sub
        
        Public Overloads Sub HelloWorldAsync(ByVal userState As Object)
            ' Lazy creation of the callback delegate, so repeated asynchronous calls do not each
            ' allocate a new one.
            If (Me.HelloWorldOperationCompleted Is Nothing) Then
                Me.HelloWorldOperationCompleted = AddressOf Me.OnHelloWorldOperationCompleted
            End If
            ' Returns without waiting; userState comes back in the completed event and is the key
            ' CancelAsync uses to cancel this call.
            Me.InvokeAsync("HelloWorld", New Object(-1) {}, Me.HelloWorldOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' HelloWorldCompletedEvent is the hidden backing field VB creates for the event; when
        ''' nothing is subscribed the result is dropped without building event arguments.
        ''' </summary>
        Private Sub OnHelloWorldOperationCompleted(ByVal arg As Object)
            If (Not (Me.HelloWorldCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results is passed so the event argument type can expose the returned string next
                ' to Error, Cancelled and UserState.
                RaiseEvent HelloWorldCompleted(Me, New HelloWorldCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends four values and expects no return value, so Invoke's result array is discarded.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.melrilia.com.ar/WebServiceMelrilia/INSERT_TABLA_ABONADOS", RequestNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", ResponseNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub INSERT_TABLA_ABONADOS(ByVal numero_serie As String, ByVal numero_cliente As Integer, ByVal fecha_vence_licencia_uso As Date, ByVal pwd As String)
            ' The array order must match the method's parameter order, because Invoke maps values
            ' to message elements by position: swapping numero_cliente and pwd here would send
            ' each value under the other's element.
            Me.Invoke("INSERT_TABLA_ABONADOS", New Object() {numero_serie, numero_cliente, fecha_vence_licencia_uso, pwd})
        End Sub
        
        ''' <summary>
        ''' Forwards to the full overload with Nothing as userState.
        ''' </summary>
        Public Overloads Sub INSERT_TABLA_ABONADOSAsync(ByVal numero_serie As String, ByVal numero_cliente As Integer, ByVal fecha_vence_licencia_uso As Date, ByVal pwd As String)
            Me.INSERT_TABLA_ABONADOSAsync(numero_serie, numero_cliente, fecha_vence_licencia_uso, pwd, Nothing)
        End Sub
        
        Public Overloads Sub INSERT_TABLA_ABONADOSAsync(ByVal numero_serie As String, ByVal numero_cliente As Integer, ByVal fecha_vence_licencia_uso As Date, ByVal pwd As String, ByVal userState As Object)
            ' Same lazy callback setup as in HelloWorldAsync, using this operation's own field.
            If (Me.INSERT_TABLA_ABONADOSOperationCompleted Is Nothing) Then
                Me.INSERT_TABLA_ABONADOSOperationCompleted = AddressOf Me.OnINSERT_TABLA_ABONADOSOperationCompleted
            End If
            ' The argument array is built in the same order as in the blocking method, for the
            ' same positional reason.
            Me.InvokeAsync("INSERT_TABLA_ABONADOS", New Object() {numero_serie, numero_cliente, fecha_vence_licencia_uso, pwd}, Me.INSERT_TABLA_ABONADOSOperationCompleted, userState)
        End Sub
        
        Private Sub OnINSERT_TABLA_ABONADOSOperationCompleted(ByVal arg As Object)
            If (Not (Me.INSERT_TABLA_ABONADOSCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' With no return value there are no Results to carry, so the plain
                ' AsyncCompletedEventArgs is enough and only Error, Cancelled and UserState reach
                ' subscribers.
                RaiseEvent INSERT_TABLA_ABONADOSCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same parameters, order and shape as INSERT_TABLA_ABONADOS; only the operation name and
        ''' SOAP action differ, so mixing up the two methods sends the other request.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.melrilia.com.ar/WebServiceMelrilia/UPDATE_TABLA_ABONADOS", RequestNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", ResponseNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub UPDATE_TABLA_ABONADOS(ByVal numero_serie As String, ByVal numero_cliente As Integer, ByVal fecha_vence_licencia_uso As Date, ByVal pwd As String)
            Me.Invoke("UPDATE_TABLA_ABONADOS", New Object() {numero_serie, numero_cliente, fecha_vence_licencia_uso, pwd})
        End Sub
        
        ''' <summary>
        ''' Forwards to the full overload with Nothing as userState.
        ''' </summary>
        Public Overloads Sub UPDATE_TABLA_ABONADOSAsync(ByVal numero_serie As String, ByVal numero_cliente As Integer, ByVal fecha_vence_licencia_uso As Date, ByVal pwd As String)
            Me.UPDATE_TABLA_ABONADOSAsync(numero_serie, numero_cliente, fecha_vence_licencia_uso, pwd, Nothing)
        End Sub
        
        Public Overloads Sub UPDATE_TABLA_ABONADOSAsync(ByVal numero_serie As String, ByVal numero_cliente As Integer, ByVal fecha_vence_licencia_uso As Date, ByVal pwd As String, ByVal userState As Object)
            ' Lazily creates this operation's completion callback on its first asynchronous call.
            If (Me.UPDATE_TABLA_ABONADOSOperationCompleted Is Nothing) Then
                Me.UPDATE_TABLA_ABONADOSOperationCompleted = AddressOf Me.OnUPDATE_TABLA_ABONADOSOperationCompleted
            End If
            Me.InvokeAsync("UPDATE_TABLA_ABONADOS", New Object() {numero_serie, numero_cliente, fecha_vence_licencia_uso, pwd}, Me.UPDATE_TABLA_ABONADOSOperationCompleted, userState)
        End Sub
        
        Private Sub OnUPDATE_TABLA_ABONADOSOperationCompleted(ByVal arg As Object)
            ' No subscribers means no event arguments are built.
            If (Not (Me.UPDATE_TABLA_ABONADOSCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' No return value, so only error, cancellation and user state are reported.
                RaiseEvent UPDATE_TABLA_ABONADOSCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes only numero_serie and pwd; the array below sends them in that order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.melrilia.com.ar/WebServiceMelrilia/DELETE_TABLA_ABONADOS", RequestNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", ResponseNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub DELETE_TABLA_ABONADOS(ByVal numero_serie As String, ByVal pwd As String)
            Me.Invoke("DELETE_TABLA_ABONADOS", New Object() {numero_serie, pwd})
        End Sub
        
        ''' <summary>
        ''' Forwards to the full overload with Nothing as userState.
        ''' </summary>
        Public Overloads Sub DELETE_TABLA_ABONADOSAsync(ByVal numero_serie As String, ByVal pwd As String)
            Me.DELETE_TABLA_ABONADOSAsync(numero_serie, pwd, Nothing)
        End Sub
        
        Public Overloads Sub DELETE_TABLA_ABONADOSAsync(ByVal numero_serie As String, ByVal pwd As String, ByVal userState As Object)
            If (Me.DELETE_TABLA_ABONADOSOperationCompleted Is Nothing) Then
                Me.DELETE_TABLA_ABONADOSOperationCompleted = AddressOf Me.OnDELETE_TABLA_ABONADOSOperationCompleted
            End If
            ' InvokeAsync returns at once; the outcome arrives through
            ' OnDELETE_TABLA_ABONADOSOperationCompleted.
            Me.InvokeAsync("DELETE_TABLA_ABONADOS", New Object() {numero_serie, pwd}, Me.DELETE_TABLA_ABONADOSOperationCompleted, userState)
        End Sub
        
        Private Sub OnDELETE_TABLA_ABONADOSOperationCompleted(ByVal arg As Object)
            If (Not (Me.DELETE_TABLA_ABONADOSCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Reports completion without a result value, like the other operations that return
                ' nothing.
                RaiseEvent DELETE_TABLA_ABONADOSCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same two arguments as DELETE_TABLA_ABONADOS, but the reply carries a Boolean.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.melrilia.com.ar/WebServiceMelrilia/EXISTE_TABLA_ABONADOS", RequestNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", ResponseNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EXISTE_TABLA_ABONADOS(ByVal numero_serie As String, ByVal pwd As String) As Boolean
            Dim results() As Object = Me.Invoke("EXISTE_TABLA_ABONADOS", New Object() {numero_serie, pwd})
            ' With Option Strict Off, CType converts the boxed reply value to Boolean at run time;
            ' a reply that cannot be converted throws here, not in Invoke.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Forwards to the full overload with Nothing as userState.
        ''' </summary>
        Public Overloads Sub EXISTE_TABLA_ABONADOSAsync(ByVal numero_serie As String, ByVal pwd As String)
            Me.EXISTE_TABLA_ABONADOSAsync(numero_serie, pwd, Nothing)
        End Sub
        
        Public Overloads Sub EXISTE_TABLA_ABONADOSAsync(ByVal numero_serie As String, ByVal pwd As String, ByVal userState As Object)
            ' Lazily creates this operation's completion callback on its first asynchronous call.
            If (Me.EXISTE_TABLA_ABONADOSOperationCompleted Is Nothing) Then
                Me.EXISTE_TABLA_ABONADOSOperationCompleted = AddressOf Me.OnEXISTE_TABLA_ABONADOSOperationCompleted
            End If
            Me.InvokeAsync("EXISTE_TABLA_ABONADOS", New Object() {numero_serie, pwd}, Me.EXISTE_TABLA_ABONADOSOperationCompleted, userState)
        End Sub
        
        Private Sub OnEXISTE_TABLA_ABONADOSOperationCompleted(ByVal arg As Object)
            If (Not (Me.EXISTE_TABLA_ABONADOSCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results is handed over so subscribers can read the Boolean from the typed event
                ' arguments.
                RaiseEvent EXISTE_TABLA_ABONADOSCompleted(Me, New EXISTE_TABLA_ABONADOSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends numero_serie, fecha_vence_licencia_uso and pwd, a three-value subset of the full
        ''' UPDATE call without numero_cliente.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.melrilia.com.ar/WebServiceMelrilia/UPDATE_TABLA_ABONADOS_FECHA_VENCE_LICENCIA_USO", RequestNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", ResponseNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub UPDATE_TABLA_ABONADOS_FECHA_VENCE_LICENCIA_USO(ByVal numero_serie As String, ByVal fecha_vence_licencia_uso As Date, ByVal pwd As String)
            Me.Invoke("UPDATE_TABLA_ABONADOS_FECHA_VENCE_LICENCIA_USO", New Object() {numero_serie, fecha_vence_licencia_uso, pwd})
        End Sub
        
        ''' <summary>
        ''' Forwards to the full overload with Nothing as userState.
        ''' </summary>
        Public Overloads Sub UPDATE_TABLA_ABONADOS_FECHA_VENCE_LICENCIA_USOAsync(ByVal numero_serie As String, ByVal fecha_vence_licencia_uso As Date, ByVal pwd As String)
            Me.UPDATE_TABLA_ABONADOS_FECHA_VENCE_LICENCIA_USOAsync(numero_serie, fecha_vence_licencia_uso, pwd, Nothing)
        End Sub
        
        Public Overloads Sub UPDATE_TABLA_ABONADOS_FECHA_VENCE_LICENCIA_USOAsync(ByVal numero_serie As String, ByVal fecha_vence_licencia_uso As Date, ByVal pwd As String, ByVal userState As Object)
            If (Me.UPDATE_TABLA_ABONADOS_FECHA_VENCE_LICENCIA_USOOperationCompleted Is Nothing) Then
                Me.UPDATE_TABLA_ABONADOS_FECHA_VENCE_LICENCIA_USOOperationCompleted = AddressOf Me.OnUPDATE_TABLA_ABONADOS_FECHA_VENCE_LICENCIA_USOOperationCompleted
            End If
            ' Argument order matches the blocking method: numero_serie, then the date, then pwd.
            Me.InvokeAsync("UPDATE_TABLA_ABONADOS_FECHA_VENCE_LICENCIA_USO", New Object() {numero_serie, fecha_vence_licencia_uso, pwd}, Me.UPDATE_TABLA_ABONADOS_FECHA_VENCE_LICENCIA_USOOperationCompleted, userState)
        End Sub
        
        Private Sub OnUPDATE_TABLA_ABONADOS_FECHA_VENCE_LICENCIA_USOOperationCompleted(ByVal arg As Object)
            If (Not (Me.UPDATE_TABLA_ABONADOS_FECHA_VENCE_LICENCIA_USOCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' No return value, so plain AsyncCompletedEventArgs is used.
                RaiseEvent UPDATE_TABLA_ABONADOS_FECHA_VENCE_LICENCIA_USOCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Like the date update, but the middle argument is the Integer numero_cliente.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.melrilia.com.ar/WebServiceMelrilia/UPDATE_TABLA_ABONADOS_NUMERO_CLIENTE", RequestNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", ResponseNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub UPDATE_TABLA_ABONADOS_NUMERO_CLIENTE(ByVal numero_serie As String, ByVal numero_cliente As Integer, ByVal pwd As String)
            Me.Invoke("UPDATE_TABLA_ABONADOS_NUMERO_CLIENTE", New Object() {numero_serie, numero_cliente, pwd})
        End Sub
        
        ''' <summary>
        ''' Forwards to the full overload with Nothing as userState.
        ''' </summary>
        Public Overloads Sub UPDATE_TABLA_ABONADOS_NUMERO_CLIENTEAsync(ByVal numero_serie As String, ByVal numero_cliente As Integer, ByVal pwd As String)
            Me.UPDATE_TABLA_ABONADOS_NUMERO_CLIENTEAsync(numero_serie, numero_cliente, pwd, Nothing)
        End Sub
        
        Public Overloads Sub UPDATE_TABLA_ABONADOS_NUMERO_CLIENTEAsync(ByVal numero_serie As String, ByVal numero_cliente As Integer, ByVal pwd As String, ByVal userState As Object)
            If (Me.UPDATE_TABLA_ABONADOS_NUMERO_CLIENTEOperationCompleted Is Nothing) Then
                Me.UPDATE_TABLA_ABONADOS_NUMERO_CLIENTEOperationCompleted = AddressOf Me.OnUPDATE_TABLA_ABONADOS_NUMERO_CLIENTEOperationCompleted
            End If
            ' Argument order matches the blocking method: numero_serie, numero_cliente, pwd.
            Me.InvokeAsync("UPDATE_TABLA_ABONADOS_NUMERO_CLIENTE", New Object() {numero_serie, numero_cliente, pwd}, Me.UPDATE_TABLA_ABONADOS_NUMERO_CLIENTEOperationCompleted, userState)
        End Sub
        
        Private Sub OnUPDATE_TABLA_ABONADOS_NUMERO_CLIENTEOperationCompleted(ByVal arg As Object)
            If (Not (Me.UPDATE_TABLA_ABONADOS_NUMERO_CLIENTECompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' No return value, so plain AsyncCompletedEventArgs is used.
                RaiseEvent UPDATE_TABLA_ABONADOS_NUMERO_CLIENTECompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The only argument is named numero, not numero_serie as in the other operations, and with
        ''' wrapped style that name is the element sent in the request.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.melrilia.com.ar/WebServiceMelrilia/SELECT_TABLA_ABONADOS_FECHA_VENCE_LICENCIA_USO", RequestNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", ResponseNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SELECT_TABLA_ABONADOS_FECHA_VENCE_LICENCIA_USO(ByVal numero As String) As Date
            Dim results() As Object = Me.Invoke("SELECT_TABLA_ABONADOS_FECHA_VENCE_LICENCIA_USO", New Object() {numero})
            ' The reply element is converted to Date; no pwd argument is sent for this read.
            Return CType(results(0),Date)
        End Function
        
        ''' <summary>
        ''' Forwards to the full overload with Nothing as userState.
        ''' </summary>
        Public Overloads Sub SELECT_TABLA_ABONADOS_FECHA_VENCE_LICENCIA_USOAsync(ByVal numero As String)
            Me.SELECT_TABLA_ABONADOS_FECHA_VENCE_LICENCIA_USOAsync(numero, Nothing)
        End Sub
        
        Public Overloads Sub SELECT_TABLA_ABONADOS_FECHA_VENCE_LICENCIA_USOAsync(ByVal numero As String, ByVal userState As Object)
            If (Me.SELECT_TABLA_ABONADOS_FECHA_VENCE_LICENCIA_USOOperationCompleted Is Nothing) Then
                Me.SELECT_TABLA_ABONADOS_FECHA_VENCE_LICENCIA_USOOperationCompleted = AddressOf Me.OnSELECT_TABLA_ABONADOS_FECHA_VENCE_LICENCIA_USOOperationCompleted
            End If
            ' Sends a one-element array holding numero.
            Me.InvokeAsync("SELECT_TABLA_ABONADOS_FECHA_VENCE_LICENCIA_USO", New Object() {numero}, Me.SELECT_TABLA_ABONADOS_FECHA_VENCE_LICENCIA_USOOperationCompleted, userState)
        End Sub
        
        Private Sub OnSELECT_TABLA_ABONADOS_FECHA_VENCE_LICENCIA_USOOperationCompleted(ByVal arg As Object)
            If (Not (Me.SELECT_TABLA_ABONADOS_FECHA_VENCE_LICENCIA_USOCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results is passed so subscribers can read the returned date from the typed event
                ' arguments.
                RaiseEvent SELECT_TABLA_ABONADOS_FECHA_VENCE_LICENCIA_USOCompleted(Me, New SELECT_TABLA_ABONADOS_FECHA_VENCE_LICENCIA_USOCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same single numero argument as the date query, but the reply is converted to Integer.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.melrilia.com.ar/WebServiceMelrilia/SELECT_TABLA_ABONADOS_NUMERO_CLIENTE", RequestNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", ResponseNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SELECT_TABLA_ABONADOS_NUMERO_CLIENTE(ByVal numero As String) As Integer
            Dim results() As Object = Me.Invoke("SELECT_TABLA_ABONADOS_NUMERO_CLIENTE", New Object() {numero})
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Forwards to the full overload with Nothing as userState.
        ''' </summary>
        Public Overloads Sub SELECT_TABLA_ABONADOS_NUMERO_CLIENTEAsync(ByVal numero As String)
            Me.SELECT_TABLA_ABONADOS_NUMERO_CLIENTEAsync(numero, Nothing)
        End Sub
        
        Public Overloads Sub SELECT_TABLA_ABONADOS_NUMERO_CLIENTEAsync(ByVal numero As String, ByVal userState As Object)
            If (Me.SELECT_TABLA_ABONADOS_NUMERO_CLIENTEOperationCompleted Is Nothing) Then
                Me.SELECT_TABLA_ABONADOS_NUMERO_CLIENTEOperationCompleted = AddressOf Me.OnSELECT_TABLA_ABONADOS_NUMERO_CLIENTEOperationCompleted
            End If
            ' Sends a one-element array holding numero.
            Me.InvokeAsync("SELECT_TABLA_ABONADOS_NUMERO_CLIENTE", New Object() {numero}, Me.SELECT_TABLA_ABONADOS_NUMERO_CLIENTEOperationCompleted, userState)
        End Sub
        
        Private Sub OnSELECT_TABLA_ABONADOS_NUMERO_CLIENTEOperationCompleted(ByVal arg As Object)
            If (Not (Me.SELECT_TABLA_ABONADOS_NUMERO_CLIENTECompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results is passed so subscribers can read the returned Integer.
                RaiseEvent SELECT_TABLA_ABONADOS_NUMERO_CLIENTECompleted(Me, New SELECT_TABLA_ABONADOS_NUMERO_CLIENTECompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns a whole DataTable, not a DataRow, for one numero_serie; callers must take the
        ''' row they need from it themselves.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.melrilia.com.ar/WebServiceMelrilia/SELECT_TABLA_ABONADOS_DATAROW", RequestNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", ResponseNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SELECT_TABLA_ABONADOS_DATAROW(ByVal numero_serie As String) As System.Data.DataTable
            Dim results() As Object = Me.Invoke("SELECT_TABLA_ABONADOS_DATAROW", New Object() {numero_serie})
            ' The DataTable is rebuilt on the client from the XML reply, so changes to it are
            ' local and are not sent back to the service.
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' Forwards to the full overload with Nothing as userState.
        ''' </summary>
        Public Overloads Sub SELECT_TABLA_ABONADOS_DATAROWAsync(ByVal numero_serie As String)
            Me.SELECT_TABLA_ABONADOS_DATAROWAsync(numero_serie, Nothing)
        End Sub
        
        Public Overloads Sub SELECT_TABLA_ABONADOS_DATAROWAsync(ByVal numero_serie As String, ByVal userState As Object)
            If (Me.SELECT_TABLA_ABONADOS_DATAROWOperationCompleted Is Nothing) Then
                Me.SELECT_TABLA_ABONADOS_DATAROWOperationCompleted = AddressOf Me.OnSELECT_TABLA_ABONADOS_DATAROWOperationCompleted
            End If
            ' Sends a one-element array holding numero_serie.
            Me.InvokeAsync("SELECT_TABLA_ABONADOS_DATAROW", New Object() {numero_serie}, Me.SELECT_TABLA_ABONADOS_DATAROWOperationCompleted, userState)
        End Sub
        
        Private Sub OnSELECT_TABLA_ABONADOS_DATAROWOperationCompleted(ByVal arg As Object)
            If (Not (Me.SELECT_TABLA_ABONADOS_DATAROWCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results is passed so subscribers can read the returned DataTable.
                RaiseEvent SELECT_TABLA_ABONADOS_DATAROWCompleted(Me, New SELECT_TABLA_ABONADOS_DATAROWCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes no arguments and returns the table the service sends; like HelloWorld it sends an
        ''' empty argument array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.melrilia.com.ar/WebServiceMelrilia/SELECT_TABLA_ABONADOS_DATATABLE", RequestNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", ResponseNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SELECT_TABLA_ABONADOS_DATATABLE() As System.Data.DataTable
            Dim results() As Object = Me.Invoke("SELECT_TABLA_ABONADOS_DATATABLE", New Object(-1) {})
            ' The first and only reply element is converted to DataTable.
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' Forwards to the full overload with Nothing as userState.
        ''' </summary>
        Public Overloads Sub SELECT_TABLA_ABONADOS_DATATABLEAsync()
            Me.SELECT_TABLA_ABONADOS_DATATABLEAsync(Nothing)
        End Sub
        
        Public Overloads Sub SELECT_TABLA_ABONADOS_DATATABLEAsync(ByVal userState As Object)
            If (Me.SELECT_TABLA_ABONADOS_DATATABLEOperationCompleted Is Nothing) Then
                Me.SELECT_TABLA_ABONADOS_DATATABLEOperationCompleted = AddressOf Me.OnSELECT_TABLA_ABONADOS_DATATABLEOperationCompleted
            End If
            ' New Object(-1) {} again means no arguments.
            Me.InvokeAsync("SELECT_TABLA_ABONADOS_DATATABLE", New Object(-1) {}, Me.SELECT_TABLA_ABONADOS_DATATABLEOperationCompleted, userState)
        End Sub
        
        Private Sub OnSELECT_TABLA_ABONADOS_DATATABLEOperationCompleted(ByVal arg As Object)
            If (Not (Me.SELECT_TABLA_ABONADOS_DATATABLECompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results is passed so subscribers can read the returned DataTable.
                RaiseEvent SELECT_TABLA_ABONADOS_DATATABLECompleted(Me, New SELECT_TABLA_ABONADOS_DATATABLECompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Forwards to the base class, which cancels the pending asynchronous call started with
        ''' this same userState object; calls started with Nothing as userState share that key.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides whether a URL counts as a local endpoint for the credential rules in the
        ''' constructor and the Url setter.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A Nothing URL counts as not local, which matters while the base URL has not been set
            ' yet.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' New Uri throws UriFormatException for a relative or malformed string, so a bad
            ' setting fails in the constructor or the Url setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
