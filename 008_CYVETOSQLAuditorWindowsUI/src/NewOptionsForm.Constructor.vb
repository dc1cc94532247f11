Imports CYVETO.SQLAuditor.Business
Imports CYVETO.Framework.WindowsUI.MVC
Imports System.Windows.Forms


''' <summary>
''' Allows users to customize how they would like
''' the software and its reports to run. Options
''' are grouped for easy navigation.
''' </summary>
Partial Public Class NewOptionsForm
    Inherits CYVETO.Framework.WindowsUI.BaseForm

    ''' <summary>
    ''' Shared, so one value serves every instance of the form and survives after a window
    ''' closes, for the life of the process. It starts at 0 only once, not on each new form.
    ''' </summary>
    Private Shared m_lastPageIndex As Integer = 0

    Public Sub New()
        MyBase.New()

        ' These fields are set before InitializeComponent on purpose. WithEvents handlers are
        ' wired as each control is assigned, so any handler raised while the designer code
        ' builds and sets up controls already sees these values rather than type defaults.
        m_isShowSelectedOptions = False
        CustomizedPrefixCaption = "(customized)"
        isFromSelectAllCheckbox = False
        ' -1 lies below every valid row index, so no real row matches it until one is
        ' recorded.
        lastRow = -1
        messageForResetToDefaultValue = "Are you sure you want to reset the default values?"
        isOkButtonClicked = False
        IsCancelButtonClicked = False

        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Managed components are released only when disposing is True. On the finalizer path other
    ''' managed objects may already be finalized and must not be touched.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Called on both paths so the base form always releases its own resources.
        MyBase.Dispose(disposing)
    End Sub

#Region " Windows Form Designer generated code "

#End Region
End Class
