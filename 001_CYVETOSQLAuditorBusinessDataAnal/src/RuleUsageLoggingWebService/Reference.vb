' Event-argument types that carry the outcome of asynchronous rule-usage and rule-analysis service
' calls back to the code that started them. Each class keeps the raw result array it is given, and
' passes the error, the cancellation flag and the caller's user state to AsyncCompletedEventArgs.
' Each class exposes a typed Result that first rethrows any failure or cancellation and then casts
' element zero of that array. The delegates after the classes give the handler signatures, each
' pairing a sender with one of these argument types. Option Strict Off lets implicit narrowing and
' late binding compile, though every Result here uses an explicit CType.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports CYVETO.SQLAuditor.Business
Imports System.Xml.Serialization

Namespace RuleUsageLoggingWebService
    
    ''' <summary>
    ''' DebuggerStepThrough makes the debugger step over these members instead of into them.
    ''' DesignerCategory("code") makes Visual Studio open the file as plain code rather than in a
    ''' component designer.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class InsertDatabaseAndStatsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the call's return values, and only index zero is ever read. The array reference is
        ''' stored as given, so later changes to the caller's array are seen here.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend restricts construction to code in the same assembly, so handlers only ever
        ''' receive these objects and never build them.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base class keeps these three values and exposes them as Error, Cancelled and
            ' UserState. Handlers should test Error and Cancelled before touching Result.
            MyBase.New(exception, cancelled, userState)
            ' No check is made here. A Nothing array is only detected later, when Result indexes
            ' it and throws NullReferenceException.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                ' RaiseExceptionIfNecessary throws TargetInvocationException, with Error as the
                ' inner exception, when Error is set. If instead Cancelled is true, it throws
                ' InvalidOperationException. So on a failed call, reading Result never returns a
                ' value.
                Me.RaiseExceptionIfNecessary
                ' CType here runs the Visual Basic conversion rules rather than a bare unbox. A
                ' Nothing element becomes 0, a boxed Long 7 becomes 7, and a Long above
                ' Integer.MaxValue throws OverflowException.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class InsertDatabaseAndRuleUsageCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same layout as the stats variant. Index zero of this array is the only slot Result
        ''' reads.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The exception and cancellation arguments are not inspected here; they only matter once
        ''' Result is read.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' A missing return value reads as 0, so callers cannot tell "no value" apart from
                ' a real zero through Result alone.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class InsertSingleRuleUsageRecordFromSQLAuditorCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Kept unchanged for the lifetime of the event arguments; nothing in this class writes to
        ''' it after construction.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' With an empty results array, this indexing throws IndexOutOfRangeException,
                ' because no length check precedes it.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class InsertSingleRuleUsageRecordFromSQLAuditorWithCYVETOContactCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same single-slot convention as the other integer-returning variants.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' The exception check comes first, so a failed call surfaces as
                ' TargetInvocationException and never as a cast error on a missing value.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class InsertSingleRuleUsageRecordFromWebsiteCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Shares the reference passed to the constructor; see the first class for the aliasing
        ''' effect.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' Each read repeats both the exception check and the conversion. Handlers that use
                ' the value several times can store it in a local once.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetRuleAnalysisDataSetCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Element zero is expected to be a RuleAnalysisDataSet object rather than a number.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As RuleAnalysisDataSet
            Get
                Me.RaiseExceptionIfNecessary
                ' For a reference type, CType with Nothing yields Nothing, so a handler can
                ' receive a null data set without any exception. An element of any other type
                ' throws InvalidCastException.
                Return CType(Me.results(0),RuleAnalysisDataSet)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetRuleAnalysisDataSetWithContactIDCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds a RuleAnalysis_V2_DataSet at index zero, which is a different type from the one in
        ''' the previous class.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As RuleAnalysis_V2_DataSet
            Get
                Me.RaiseExceptionIfNecessary
                ' Casting to the other data set type would throw InvalidCastException, so each
                ' handler must use the argument class that matches its call.
                Return CType(Me.results(0),RuleAnalysis_V2_DataSet)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetRuleAgreementStatDataSetCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Index zero carries a RuleAgreementDataSet for this call.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As RuleAgreementDataSet
            Get
                Me.RaiseExceptionIfNecessary
                ' The data set is returned by reference, so edits a handler makes to its tables
                ' change the same object that any other reader of this Result gets.
                Return CType(Me.results(0),RuleAgreementDataSet)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UpdateRuleUsageTableCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' An integer result, read the same way as the insert variants.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' Nothing in element zero yields 0 here as well; only the rethrown exception
                ' distinguishes a failed update.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UpdateRuleUsageCountTableCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Stores the return values of the count-table update; Result reads only the first.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' The conversion follows the Visual Basic rules described above, so a boxed
                ' numeric type other than Integer is converted rather than rejected.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetWhoVotedTableForSQLAuditorCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Element zero holds a single typed DataTable rather than a whole data set.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As RuleUsageDataSet.RuleUsageDataTable
            Get
                Me.RaiseExceptionIfNecessary
                ' The target is the RuleUsageDataTable type nested inside RuleUsageDataSet. A
                ' plain DataTable at index zero would throw InvalidCastException.
                Return CType(Me.results(0),RuleUsageDataSet.RuleUsageDataTable)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetWhoVotedTableForWebsiteCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same single-table layout as the variant above.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As RuleUsageDataSet.RuleUsageDataTable
            Get
                Me.RaiseExceptionIfNecessary
                ' A Nothing element comes back as Nothing, so handlers must check for null before
                ' reading rows from the table.
                Return CType(Me.results(0),RuleUsageDataSet.RuleUsageDataTable)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub InsertDatabaseAndStatsCompletedEventHandler(ByVal sender As Object, ByVal e As InsertDatabaseAndStatsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub InsertDatabaseAndRuleUsageCompletedEventHandler(ByVal sender As Object, ByVal e As InsertDatabaseAndRuleUsageCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub InsertSingleRuleUsageRecordFromSQLAuditorCompletedEventHandler(ByVal sender As Object, ByVal e As InsertSingleRuleUsageRecordFromSQLAuditorCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub InsertSingleRuleUsageRecordFromSQLAuditorWithCYVETOContactCompletedEventHandler(ByVal sender As Object, ByVal e As InsertSingleRuleUsageRecordFromSQLAuditorWithCYVETOContactCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub InsertSingleRuleUsageRecordFromWebsiteCompletedEventHandler(ByVal sender As Object, ByVal e As InsertSingleRuleUsageRecordFromWebsiteCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub GetRuleAnalysisDataSetCompletedEventHandler(ByVal sender As Object, ByVal e As GetRuleAnalysisDataSetCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub GetRuleAnalysisDataSetWithContactIDCompletedEventHandler(ByVal sender As Object, ByVal e As GetRuleAnalysisDataSetWithContactIDCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub GetRuleAgreementStatDataSetCompletedEventHandler(ByVal sender As Object, ByVal e As GetRuleAgreementStatDataSetCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub UpdateRuleUsageTableCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateRuleUsageTableCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub UpdateRuleUsageCountTableCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateRuleUsageCountTableCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub GetWhoVotedTableForSQLAuditorCompletedEventHandler(ByVal sender As Object, ByVal e As GetWhoVotedTableForSQLAuditorCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub GetWhoVotedTableForWebsiteCompletedEventHandler(ByVal sender As Object, ByVal e As GetWhoVotedTableForWebsiteCompletedEventArgs)
End Namespace
