Option Strict On
Option Explicit On


Namespace QuantityService
    
    ''' <summary>
    ''' Hands the outcome of an asynchronous addAssemblyTemplateList2 call to
    ''' addAssemblyTemplateList2CompletedEventHandler. The base class keeps the error, the cancel
    ''' flag and the caller's state token, and the response waits untyped in results until Result
    ''' casts it. Every completed-event type below repeats this shape with its own operation and
    ''' Result type, and all of them share the same four-argument constructor.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class addAssemblyTemplateList2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' results(0) holds the AddAssemblyTemplateListResponse; Result reads only that item.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly can create these arguments.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base receives these three values first, so Error, Cancelled and UserState answer
            ' correctly even if Result is never read.
            MyBase.New(exception, cancelled, userState)
            ' Stores the caller's array itself, not a copy, and checks nothing. A Nothing or empty
            ' array is accepted here and fails only later, inside Result.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As AddAssemblyTemplateListResponse
            Get
                ' Throws rather than returning when the call failed or was cancelled: the stored
                ' Error is wrapped in a TargetInvocationException, and a cancelled call gives
                ' InvalidOperationException. Check Error and Cancelled before reading Result.
                Me.RaiseExceptionIfNecessary
                ' With results = {response} and no error, Result returns that very response
                ' object. A Nothing element passes through as Nothing, and an element of another
                ' type throws InvalidCastException.
                Return CType(Me.results(0),AddAssemblyTemplateListResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getNrOfActiveProjectsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' results(0) holds the getNrOfActiveProjectsResponse.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Built once for each finished getNrOfActiveProjects call. The first argument is the raw
        ''' result array; the other three go straight into the base state.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The class adds nothing to what the base stores apart from the array.
            MyBase.New(exception, cancelled, userState)
            ' The array stays shared with whoever built these arguments, so changing its first
            ' element afterwards changes what Result returns.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As getNrOfActiveProjectsResponse
            Get
                ' Throws on a failed or cancelled call.
                Me.RaiseExceptionIfNecessary
                ' The cast runs on every read instead of being cached, so each read repeats the
                ' failure check. A results array with no elements throws IndexOutOfRangeException
                ' here once that check passes.
                Return CType(Me.results(0),getNrOfActiveProjectsResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getProjectTagNamesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' results(0) holds the ProjectTagNamesResponse.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Takes the reply array and the completion state of a finished getProjectTagNames call.
        ''' Passing Nothing for exception and False for cancelled marks a success.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Error, Cancelled and UserState later report exactly these three arguments.
            MyBase.New(exception, cancelled, userState)
            ' Only element 0 is ever read; any further elements are kept but ignored.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ProjectTagNamesResponse
            Get
                ' Throws on a failed or cancelled call.
                Me.RaiseExceptionIfNecessary
                ' Handlers get a ProjectTagNamesResponse object, not the names themselves. The
                ' cast does not look inside it.
                Return CType(Me.results(0),ProjectTagNamesResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class addProjectCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' results(0) holds the AddProjectResponse.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The addProject reply has a payload, so its handler gets these typed arguments. Calls
        ''' such as addLocationList and addProjectTagNames instead complete with plain
        ''' AsyncCompletedEventArgs.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Setting a non-Nothing exception here is what later makes Result throw instead of
            ' returning.
            MyBase.New(exception, cancelled, userState)
            ' Kept by reference; no member ever assigns results again after this line.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As AddProjectResponse
            Get
                ' Throws on a failed or cancelled call.
                Me.RaiseExceptionIfNecessary
                ' A results argument of Nothing throws NullReferenceException here after the
                ' failure check, because the index is applied to a missing array.
                Return CType(Me.results(0),AddProjectResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub addAssemblyTemplateListCompletedEventHandler(ByVal sender As Object, ByVal e As addAssemblyTemplateListCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class addAssemblyTemplateListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw reply array of addAssemblyTemplateList; Result reads only its first element.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Accepts an array of any length, or of the wrong content, without complaint. Problems
        ''' surface only when Result is read.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base keeps the three completion values for the lifetime of these arguments;
            ' nothing in this class can change them.
            MyBase.New(exception, cancelled, userState)
            ' Stored as is; no copy is taken.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As AddAssemblyTemplateListResponse
            Get
                ' If the call failed with error E and was also cancelled, this throws a
                ' TargetInvocationException whose InnerException is E, because the error is
                ' checked before the cancel flag.
                Me.RaiseExceptionIfNecessary
                ' Returns the same response type as
                ' addAssemblyTemplateList2CompletedEventArgs.Result. The two argument types stay
                ' separate because their handler delegates differ.
                Return CType(Me.results(0),AddAssemblyTemplateListResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub addAssemblyTemplateList2CompletedEventHandler(ByVal sender As Object, ByVal e As addAssemblyTemplateList2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub addChildAssemblyTemplateListCompletedEventHandler(ByVal sender As Object, ByVal e As addChildAssemblyTemplateListCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class addChildAssemblyTemplateListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the addChildAssemblyTemplateList reply untyped until Result casts it.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Called with the reply array, the call's error if any, the cancel flag, and the state
        ''' token the call was started with.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' No copy and no check. The first element is expected to be an
            ' AddChildAssemblyTemplateListResponse or Nothing.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As AddChildAssemblyTemplateListResponse
            Get
                ' Runs before the cast, so a failed or cancelled call raises the stored error or
                ' the cancel exception instead of whatever fault the array would cause.
                Me.RaiseExceptionIfNecessary
                ' The result type differs from AddAssemblyTemplateListResponse even though both
                ' classes hold an AssemblyTemplates array.
                Return CType(Me.results(0),AddChildAssemblyTemplateListResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub addLocationListCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub addProjectCompletedEventHandler(ByVal sender As Object, ByVal e As addProjectCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub addProjectTagNamesCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub clearExistingQuantitiesCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub clearScheduleLockCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub createSessionCompletedEventHandler(ByVal sender As Object, ByVal e As createSessionCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class createSessionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw reply of createSession; element 0 is read as a CreateSessionResponse.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Nothing is validated. A results argument of Nothing is stored and breaks only Result.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' UserState returns whatever object the caller passed, which lets a handler match this
            ' completion to the call that started it when several calls overlap.
            MyBase.New(exception, cancelled, userState)
            ' The reference kept here is the one Result indexes on every read.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As CreateSessionResponse
            Get
                ' A call that was cancelled without an error ends here in
                ' InvalidOperationException and never reaches the cast.
                Me.RaiseExceptionIfNecessary
                ' Shares CreateSessionResponse with
                ' createSessionWithCredentialsCompletedEventArgs, so both handlers can pass their
                ' Result to the same code.
                Return CType(Me.results(0),CreateSessionResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub createSessionWithCredentialsCompletedEventHandler(ByVal sender As Object, ByVal e As createSessionWithCredentialsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class createSessionWithCredentialsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Untyped reply of createSessionWithCredentials; only element 0 matters.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Matches createSessionCompletedEventArgs argument for argument; only the class and its
        ''' handler delegate differ.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Error, Cancelled and UserState come from these values unchanged.
            MyBase.New(exception, cancelled, userState)
            ' Shared with the builder, so later edits to the array show through Result.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As CreateSessionResponse
            Get
                ' With a stored error E, reading Result throws TargetInvocationException and
                ' leaves E reachable through its InnerException.
                Me.RaiseExceptionIfNecessary
                ' A CreateSessionResponse in element 0 is returned as is, and Nothing comes back
                ' as Nothing.
                Return CType(Me.results(0),CreateSessionResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub deleteAssemblyTemplatesCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub deleteExternalDataCompletedEventHandler(ByVal sender As Object, ByVal e As deleteExternalDataCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class deleteExternalDataCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the deleteExternalData reply. This delete has typed arguments because it returns a
        ''' response, unlike deleteAssemblyTemplates, deleteLocations, deleteProject,
        ''' deleteProjectTagNames and deleteQuantities, whose handlers take plain
        ''' AsyncCompletedEventArgs.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Same four-argument form as every other completed-event type in this file, so one caller
        ''' can build any of them the same way.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base stores the completion state; this class never reads it directly except
            ' through the check in Result.
            MyBase.New(exception, cancelled, userState)
            ' Element 0 is the only slot Result reads.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As deleteExternalDataResponse
            Get
                ' For a failed delete, Result throws here rather than casting element 0.
                Me.RaiseExceptionIfNecessary
                ' The result type is spelled deleteExternalDataResponse. The cast throws
                ' InvalidCastException if element 0 holds anything else.
                Return CType(Me.results(0),deleteExternalDataResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub deleteLocationsCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub deleteProjectCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub deleteProjectTagNamesCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub deleteQuantitiesCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub getAssemblyInstanceCompletedEventHandler(ByVal sender As Object, ByVal e As getAssemblyInstanceCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getAssemblyInstanceCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Reply of getAssemblyInstance, cast on demand to AssemblyResponse.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Called once for each finished call. The object never changes afterwards, since no member
        ''' writes results or the base state again.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' A non-Nothing exception here makes every later Result read throw.
            MyBase.New(exception, cancelled, userState)
            ' Stored by reference; an empty array is accepted here and fails only when Result
            ' indexes it.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As AssemblyResponse
            Get
                ' Error is checked first, then Cancelled; the cast runs only when both are clear.
                Me.RaiseExceptionIfNecessary
                ' The response type is named AssemblyResponse rather than after the operation.
                Return CType(Me.results(0),AssemblyResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub getAssemblyInstanceListCompletedEventHandler(ByVal sender As Object, ByVal e As getAssemblyInstanceListCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getAssemblyInstanceListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' First element holds the getAssemblyInstanceList reply.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Whatever array is passed, including one of length zero, is kept until Result is read.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Cancelled here later turns Result into an InvalidOperationException when no error
            ' was stored.
            MyBase.New(exception, cancelled, userState)
            ' Kept by reference, so replacing element 0 later changes the value Result returns.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As AssemblyInstanceListResponse
            Get
                ' A success with results = {} still gets past this line and then fails on the
                ' index below with IndexOutOfRangeException.
                Me.RaiseExceptionIfNecessary
                ' Cast to AssemblyInstanceListResponse on each read. Two reads return the same
                ' object as long as the array is unchanged.
                Return CType(Me.results(0),AssemblyInstanceListResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub getAssemblyQuantityListCompletedEventHandler(ByVal sender As Object, ByVal e As getAssemblyQuantityListCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getAssemblyQuantityListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Untyped reply of getAssemblyQuantityList; only the first element is read.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The three trailing arguments fill the base class; results is the only state this type
        ''' adds.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stored without a copy or a length check.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As AssemblyQuantityListResponse
            Get
                ' Guards the cast, so a handler that ignores Error still learns of the failure
                ' through an exception.
                Me.RaiseExceptionIfNecessary
                ' Casts element 0 to AssemblyQuantityListResponse. Reads are not cached, so each
                ' one repeats the check and the cast.
                Return CType(Me.results(0),AssemblyQuantityListResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub getAssemblyQuantityTemplateListCompletedEventHandler(ByVal sender As Object, ByVal e As getAssemblyQuantityTemplateListCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getAssemblyQuantityTemplateListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Reply array of getAssemblyQuantityTemplateList.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' No argument is checked. An array holding a reply of another type is accepted and fails
        ''' only at the cast.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Element 0 of this array is the only value Result can return.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As AssemblyQuantityTemplateListResponse
            Get
                ' A failed call throws here, so the cast below only ever sees the reply of a
                ' successful call.
                Me.RaiseExceptionIfNecessary
                ' With results = {Nothing}, Result returns Nothing rather than throwing, so the
                ' handler receives a Nothing reference to test.
                Return CType(Me.results(0),AssemblyQuantityTemplateListResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub getChildAssemblyQuantityListCompletedEventHandler(ByVal sender As Object, ByVal e As getChildAssemblyQuantityListCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getChildAssemblyQuantityListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw reply of getChildAssemblyQuantityList.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Fed with the reply array plus the error, cancel flag and state token of one finished
        ''' call.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' No copy is taken; this reference is what Result indexes later.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ChildAssemblyQuantityListResponse
            Get
                ' A cancelled call throws InvalidOperationException here even if the array already
                ' holds a reply.
                Me.RaiseExceptionIfNecessary
                ' Casts to ChildAssemblyQuantityListResponse, a different type from
                ' AssemblyQuantityListResponse.
                Return CType(Me.results(0),ChildAssemblyQuantityListResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub getChildAssemblyQuantityTemplateListCompletedEventHandler(ByVal sender As Object, ByVal e As getChildAssemblyQuantityTemplateListCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getChildAssemblyQuantityTemplateListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Untyped reply of getChildAssemblyQuantityTemplateList.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Stores state only; all checking is put off until Result.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Any further elements beyond the first are kept but never read.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ChildAssemblyQuantityTemplateListResponse
            Get
                ' When Error is set, the original exception is reachable only as the
                ' InnerException of what this throws.
                Me.RaiseExceptionIfNecessary
                ' Reads element 0 as ChildAssemblyQuantityTemplateListResponse; an array of length
                ' zero throws IndexOutOfRangeException.
                Return CType(Me.results(0),ChildAssemblyQuantityTemplateListResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub getChildItemQuantityListCompletedEventHandler(ByVal sender As Object, ByVal e As getChildItemQuantityListCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getChildItemQuantityListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Untyped reply of getChildItemQuantityList.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The parameter order matches every other constructor in this file: results, exception,
        ''' cancelled, userState.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Kept by reference until Result reads element 0.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ChildItemQuantityListResponse
            Get
                ' Blocks the cast when the call failed or was cancelled.
                Me.RaiseExceptionIfNecessary
                ' Element 0 must be a ChildItemQuantityListResponse or Nothing; anything else
                ' throws InvalidCastException.
                Return CType(Me.results(0),ChildItemQuantityListResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub getChildItemQuantityTemplateListCompletedEventHandler(ByVal sender As Object, ByVal e As getChildItemQuantityTemplateListCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getChildItemQuantityTemplateListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Reply of getChildItemQuantityTemplateList, untyped until Result casts it.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' No validation. The base keeps the error and flags, and this type keeps the array.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stored as given, so a results argument of Nothing throws only once Result indexes
            ' it.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ChildItemQuantityTemplateListResponse
            Get
                ' A call that both failed and was cancelled reports the failure, since Error is
                ' tested before Cancelled.
                Me.RaiseExceptionIfNecessary
                ' The result is a ChildItemQuantityTemplateListResponse, cast again on each read.
                Return CType(Me.results(0),ChildItemQuantityTemplateListResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub getCostGroupListCompletedEventHandler(ByVal sender As Object, ByVal e As getCostGroupListCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getCostGroupListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Untyped reply of getCostGroupList; Result reads element 0.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Any array is accepted, even Nothing. A Nothing array throws NullReferenceException only
        ''' when Result indexes it after a clear check.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Shared with the builder, not copied.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As CostGroupListResponse
            Get
                ' Stepping into this getter in the debugger steps over it, since the class carries
                ' DebuggerStepThrough, so the exception seems to come from the Result read itself.
                Me.RaiseExceptionIfNecessary
                ' Cast to CostGroupListResponse, a separate type from the GroupListResponse that
                ' getGroupList returns.
                Return CType(Me.results(0),CostGroupListResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub getExternalDataCompletedEventHandler(ByVal sender As Object, ByVal e As getExternalDataCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getExternalDataCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Reply of getExternalData, read from element 0.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The arguments pass straight into state; nothing is computed here.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Kept by reference; the elements can still be changed by the holder of the array.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As getExternalDataResponse
            Get
                ' A handler that reads Result without testing Error gets the failure as a
                ' TargetInvocationException.
                Me.RaiseExceptionIfNecessary
                ' Casts to getExternalDataResponse; getExternalDataList uses its own
                ' getExternalDataListResponse.
                Return CType(Me.results(0),getExternalDataResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub getExternalDataListCompletedEventHandler(ByVal sender As Object, ByVal e As getExternalDataListCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getExternalDataListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Reply array of getExternalDataList.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Accepts the array as given. Its length and element type are first relied on in Result.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Only the first element will ever be returned.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As getExternalDataListResponse
            Get
                ' Nothing after this line runs for a failed or cancelled call.
                Me.RaiseExceptionIfNecessary
                ' Returns element 0 as getExternalDataListResponse. A missing or empty array fails
                ' on the index instead.
                Return CType(Me.results(0),getExternalDataListResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub getGroupListCompletedEventHandler(ByVal sender As Object, ByVal e As getGroupListCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getGroupListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Untyped reply of getGroupList.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' One instance per completed getGroupList call; afterwards its members only read state.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' No copy; edits to the array by its builder show through Result.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As GroupListResponse
            Get
                ' Keeps a failed call from reaching the cast below.
                Me.RaiseExceptionIfNecessary
                ' Returns GroupListResponse, separate from the CostGroupListResponse and
                ' ProjectGroupListResponse of the other group calls.
                Return CType(Me.results(0),GroupListResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub getItemListCompletedEventHandler(ByVal sender As Object, ByVal e As getItemListCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getItemListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw reply of getItemList; only element 0 is read.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Stores the array and passes the rest to the base, with no checks.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Kept as is until Result asks for element 0.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ItemListResponse
            Get
                ' A call that was cancelled without an error makes this throw
                ' InvalidOperationException.
                Me.RaiseExceptionIfNecessary
                ' Element 0 is returned as ItemListResponse; Nothing passes through unchanged.
                Return CType(Me.results(0),ItemListResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub getItemQuantityTemplateListCompletedEventHandler(ByVal sender As Object, ByVal e As getItemQuantityTemplateListCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getItemQuantityTemplateListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Reply of getItemQuantityTemplateList.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Same shape as the other constructors; nothing is checked until Result.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stored by reference; the array length is never checked here.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ItemQuantityTemplateListResponse
            Get
                ' Guards the cast against failed or cancelled calls.
                Me.RaiseExceptionIfNecessary
                ' Cast to ItemQuantityTemplateListResponse; a reply of another type throws
                ' InvalidCastException.
                Return CType(Me.results(0),ItemQuantityTemplateListResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub getLocationListCompletedEventHandler(ByVal sender As Object, ByVal e As getLocationListCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getLocationListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Reply of getLocationList; element 0 is the one Result reads.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Keeps the array by reference, while the base keeps the error, cancel flag and state.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' A length-zero array is accepted here and fails only inside Result.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As LocationListResponse
            Get
                ' Error is checked first, then Cancelled; the cast runs only when both are clear.
                Me.RaiseExceptionIfNecessary
                ' Cast to LocationListResponse; getLocationList2 returns LocationList2Response
                ' instead.
                Return CType(Me.results(0),LocationListResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub getLocationList2CompletedEventHandler(ByVal sender As Object, ByVal e As getLocationList2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getLocationList2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Reply of getLocationList2, untyped until Result casts it.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Built for each finished getLocationList2 call from its reply array and completion state.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' No copy or check is made.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As LocationList2Response
            Get
                ' A failure reaches the handler as TargetInvocationException, with the call's
                ' error inside.
                Me.RaiseExceptionIfNecessary
                ' Element 0 is cast to LocationList2Response, not LocationListResponse, so
                ' handlers of the two location calls receive different types.
                Return CType(Me.results(0),LocationList2Response)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub getNrOfActiveProjectsCompletedEventHandler(ByVal sender As Object, ByVal e As getNrOfActiveProjectsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub getProjectCalculationListCompletedEventHandler(ByVal sender As Object, ByVal e As getProjectCalculationListCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getProjectCalculationListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Reply of getProjectCalculationList.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Stores without checking, so a reply of the wrong type is found only at Result.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Element 0 is the only slot used.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ProjectCalculationListResponse
            Get
                ' Guards the cast, so a failed call never returns a value.
                Me.RaiseExceptionIfNecessary
                ' Cast to ProjectCalculationListResponse each time Result is read.
                Return CType(Me.results(0),ProjectCalculationListResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub getProjectGroupListCompletedEventHandler(ByVal sender As Object, ByVal e As getProjectGroupListCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getProjectGroupListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Reply of getProjectGroupList.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Holds the completion data of one getProjectGroupList call.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stored by reference, with no copy.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ProjectGroupListResponse
            Get
                ' Stops at the stored error or cancel flag before any cast.
                Me.RaiseExceptionIfNecessary
                ' Cast to ProjectGroupListResponse, distinct from GroupListResponse and
                ' CostGroupListResponse.
                Return CType(Me.results(0),ProjectGroupListResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub getProjectListCompletedEventHandler(ByVal sender As Object, ByVal e As getProjectListCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getProjectListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Reply of getProjectList.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Takes the reply array and the completion state, with no checks.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Later edits to element 0 by the builder change what Result returns.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ProjectListResponse
            Get
                ' A handler that catches this exception finds the call's own error in its
                ' InnerException.
                Me.RaiseExceptionIfNecessary
                ' Casts to ProjectListResponse; the 2 and 3 variants each cast to their own
                ' response type.
                Return CType(Me.results(0),ProjectListResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub getProjectList2CompletedEventHandler(ByVal sender As Object, ByVal e As getProjectList2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getProjectList2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Reply of getProjectList2.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Same four arguments as getProjectListCompletedEventArgs; only the response type differs.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stored as given, even when it is Nothing.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ProjectList2Response
            Get
                ' Stops a failed or cancelled getProjectList2 before the cast.
                Me.RaiseExceptionIfNecessary
                ' Cast to ProjectList2Response; an element of another type throws
                ' InvalidCastException.
                Return CType(Me.results(0),ProjectList2Response)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub getProjectList3CompletedEventHandler(ByVal sender As Object, ByVal e As getProjectList3CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getProjectList3CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Reply of getProjectList3.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Holds the completion data of one getProjectList3 call.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Kept by reference, with no length check.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ProjectList3Response
            Get
                ' Error is tested before Cancelled, so a failed and cancelled call reports the
                ' failure.
                Me.RaiseExceptionIfNecessary
                ' Cast to ProjectList3Response; results = {Nothing} returns Nothing.
                Return CType(Me.results(0),ProjectList3Response)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub getProjectTagNamesCompletedEventHandler(ByVal sender As Object, ByVal e As getProjectTagNamesCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub getProjectUnitsCompletedEventHandler(ByVal sender As Object, ByVal e As getProjectUnitsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getProjectUnitsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Reply of getProjectUnits.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The array is stored unchecked; the base keeps the error, flag and state.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Only the first element is ever read.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ProjectUnitsResponse
            Get
                ' Guards the cast below against failed or cancelled calls.
                Me.RaiseExceptionIfNecessary
                ' Cast to ProjectUnitsResponse on each read, with no caching.
                Return CType(Me.results(0),ProjectUnitsResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub getScheduleLockListCompletedEventHandler(ByVal sender As Object, ByVal e As getScheduleLockListCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getScheduleLockListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Reply of getScheduleLockList.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Holds the completion data of one getScheduleLockList call. clearScheduleLock, by
        ''' contrast, completes with plain AsyncCompletedEventArgs and has no Result.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stored by reference.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ScheduleLockListResponse
            Get
                ' A cancelled call with no error throws InvalidOperationException here.
                Me.RaiseExceptionIfNecessary
                ' Cast to ScheduleLockListResponse.
                Return CType(Me.results(0),ScheduleLockListResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub getScheduleResourceLibraryListCompletedEventHandler(ByVal sender As Object, ByVal e As getScheduleResourceLibraryListCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getScheduleResourceLibraryListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Reply of getScheduleResourceLibraryList.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Nothing is checked here; faults appear only when Result is read.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Kept as given, with no copy.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ScheduleResourceLibraryListResponse
            Get
                ' Turns a stored error into a TargetInvocationException.
                Me.RaiseExceptionIfNecessary
                ' Cast to ScheduleResourceLibraryListResponse; Nothing passes through.
                Return CType(Me.results(0),ScheduleResourceLibraryListResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub getScheduleTaskListByLocationCompletedEventHandler(ByVal sender As Object, ByVal e As getScheduleTaskListByLocationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getScheduleTaskListByLocationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Reply of getScheduleTaskListByLocation.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Paired with setScheduleTaskListByLocationCompletedEventArgs below, whose Result is a
        ''' Date rather than a response object.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stored by reference until Result reads element 0.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As TaskListByLocationResponse
            Get
                ' Guards the cast against failed or cancelled calls.
                Me.RaiseExceptionIfNecessary
                ' The response type is TaskListByLocationResponse, without the schedule prefix of
                ' the operation name.
                Return CType(Me.results(0),TaskListByLocationResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub getSourceListCompletedEventHandler(ByVal sender As Object, ByVal e As getSourceListCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getSourceListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Reply of getSourceList.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Stores the reply and the completion state, with no checks.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' An empty array is accepted here and throws only inside Result.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As SourceListResponse
            Get
                ' Error, then Cancelled, are checked before the cast.
                Me.RaiseExceptionIfNecessary
                ' Cast to SourceListResponse; an element of another type throws
                ' InvalidCastException.
                Return CType(Me.results(0),SourceListResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub getSpaceListCompletedEventHandler(ByVal sender As Object, ByVal e As getSpaceListCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getSpaceListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Reply of getSpaceList.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Holds the completion data of one getSpaceList call.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' No copy; the builder's array is the one Result reads.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As SpaceListResponse
            Get
                ' A failed call never reaches the cast.
                Me.RaiseExceptionIfNecessary
                ' Cast to SpaceListResponse, and repeated on every read.
                Return CType(Me.results(0),SpaceListResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub getTaskTemplateLibraryListCompletedEventHandler(ByVal sender As Object, ByVal e As getTaskTemplateLibraryListCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getTaskTemplateLibraryListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Reply of getTaskTemplateLibraryList.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Stores its arguments unchecked.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Only element 0 is used.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As TaskTemplateLibraryListResponse
            Get
                ' Raises the stored error or the cancel exception before the cast.
                Me.RaiseExceptionIfNecessary
                ' Cast to TaskTemplateLibraryListResponse; Nothing comes back as Nothing.
                Return CType(Me.results(0),TaskTemplateLibraryListResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub getVersionCompletedEventHandler(ByVal sender As Object, ByVal e As getVersionCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getVersionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Reply of getVersion; Result reads element 0.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Holds the completion data of one getVersion call.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stored by reference.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As VersionResponse
            Get
                ' Guards the cast against failed or cancelled calls.
                Me.RaiseExceptionIfNecessary
                ' Cast to VersionResponse on each read.
                Return CType(Me.results(0),VersionResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub killSessionCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub setAssemblyQuantityListCompletedEventHandler(ByVal sender As Object, ByVal e As setAssemblyQuantityListCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class setAssemblyQuantityListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Reply of setAssemblyQuantityList.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' This set call returns a response, so its arguments carry a typed Result.
        ''' setProjectActive, by contrast, completes with plain AsyncCompletedEventArgs.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stored without checks.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As SetAssemblyQuantityListResponse
            Get
                ' A failed set throws here, before any cast.
                Me.RaiseExceptionIfNecessary
                ' Cast to SetAssemblyQuantityListResponse.
                Return CType(Me.results(0),SetAssemblyQuantityListResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub setAssemblyQuantityListByLocationCompletedEventHandler(ByVal sender As Object, ByVal e As setAssemblyQuantityListByLocationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class setAssemblyQuantityListByLocationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Reply of setAssemblyQuantityListByLocation.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Same four-argument form as setAssemblyQuantityListCompletedEventArgs, with a different
        ''' response type.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Kept by reference.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As SetAssemblyQuantityListByLocationResponse
            Get
                ' Error is checked before Cancelled.
                Me.RaiseExceptionIfNecessary
                ' Cast to SetAssemblyQuantityListByLocationResponse.
                Return CType(Me.results(0),SetAssemblyQuantityListByLocationResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub setAssemblyTemplateListCompletedEventHandler(ByVal sender As Object, ByVal e As setAssemblyTemplateListCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class setAssemblyTemplateListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Reply of setAssemblyTemplateList.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Holds the completion data of one setAssemblyTemplateList call, unchecked.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Only element 0 is read later.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As SetAssemblyTemplateListResponse
            Get
                ' Guards the cast below.
                Me.RaiseExceptionIfNecessary
                ' Cast to SetAssemblyTemplateListResponse; an element of another type throws
                ' InvalidCastException.
                Return CType(Me.results(0),SetAssemblyTemplateListResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub setChildAssemblyTemplateListCompletedEventHandler(ByVal sender As Object, ByVal e As setChildAssemblyTemplateListCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class setChildAssemblyTemplateListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Reply of setChildAssemblyTemplateList.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Stores its arguments without validation.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' An empty or Nothing array fails only inside Result.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As SetChildAssemblyTemplateListResponse
            Get
                ' A cancelled call with no error throws InvalidOperationException here.
                Me.RaiseExceptionIfNecessary
                ' Cast to SetChildAssemblyTemplateListResponse.
                Return CType(Me.results(0),SetChildAssemblyTemplateListResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub setExternalDataCompletedEventHandler(ByVal sender As Object, ByVal e As setExternalDataCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class setExternalDataCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Reply of setExternalData.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Holds the completion data of one setExternalData call.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stored by reference.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As setExternalDataResponse
            Get
                ' Raises a stored error as TargetInvocationException before the cast.
                Me.RaiseExceptionIfNecessary
                ' Cast to setExternalDataResponse; Nothing passes through.
                Return CType(Me.results(0),setExternalDataResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub setProjectActiveCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub setScheduleTaskListByLocationCompletedEventHandler(ByVal sender As Object, ByVal e As setScheduleTaskListByLocationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class setScheduleTaskListByLocationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Reply of setScheduleTaskListByLocation. Element 0 is expected to hold a boxed Date, not
        ''' a response object.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Takes the same four arguments as every other type here, although its Result is a value
        ''' type.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stored as given; the boxed value is not unboxed until Result is read.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Date
            Get
                ' Runs before the conversion, so a failed call throws instead of producing a Date.
                Me.RaiseExceptionIfNecessary
                ' Because the source is Object, VB converts at run time. A boxed Date comes back
                ' unchanged, while results = {Nothing} yields Date.MinValue instead of throwing,
                ' so a Nothing reply and that value look the same to the handler.
                Return CType(Me.results(0),Date)
            End Get
        End Property
    End Class
    
End Namespace
