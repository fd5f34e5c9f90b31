' Stand-in for the VSTO runtime (Microsoft.Office.Tools, Microsoft.Office.Tools.Ribbon and
' Microsoft.VisualStudio.Tools.Applications.Runtime): the add-in base class with its start-up
' sequence, the factories and the ribbon controls, whose Click the host raises when clicked.
Imports System.ComponentModel

Namespace Microsoft.VisualStudio.Tools.Applications.Runtime
    <AttributeUsage(AttributeTargets.Class)>
    Public NotInheritable Class StartupObjectAttribute
        Inherits Attribute
        Public Sub New(index As Integer)
        End Sub
    End Class

    ''' <summary>What the runtime calls on the add-in it loads, in this order.</summary>
    Public Interface IEntryPoint
        Sub Initialize()
        Sub InitializeDataBindings()
        Sub FinishInitialization()
    End Interface
End Namespace

Namespace Microsoft.Office.Tools
    Public Interface ICachedDataHost
        ReadOnly Property IsCacheInitialized As Boolean
        Sub FillCachedData(hostItem As Object)
        Sub StartCaching(hostItem As Object, memberName As String)
        Sub StopCaching(hostItem As Object, memberName As String)
        Function IsCached(hostItem As Object, memberName As String) As Boolean
        Function NeedsFill(hostItem As Object, memberName As String) As Boolean
    End Interface

    Public Class Factory
        Private ReadOnly ribbonFactory As New Ribbon.RibbonFactory
        Public Function GetRibbonFactory() As Ribbon.RibbonFactory
            Return ribbonFactory
        End Function
    End Class

    Public MustInherit Class AddInBase
        Implements Microsoft.VisualStudio.Tools.Applications.Runtime.IEntryPoint
        Private ReadOnly services As IServiceProvider

        Public Event Startup As EventHandler

        Protected Sub New(factory As Factory, serviceProvider As IServiceProvider, primaryCookie As String, identifier As String)
            services = serviceProvider
        End Sub

        ''' <summary>No document cache is kept for an add-in.</summary>
        Protected ReadOnly Property DataHost As ICachedDataHost
            Get
                Return Nothing
            End Get
        End Property

        Protected Overridable Sub Initialize()
        End Sub
        Protected Overridable Sub FinishInitialization()
        End Sub
        Protected Overridable Sub InitializeDataBindings()
        End Sub
        Protected Sub BeginInit()
        End Sub
        Protected Sub EndInit()
        End Sub

        Protected Overridable Sub OnStartup()
            RaiseEvent Startup(Me, EventArgs.Empty)
        End Sub

        ''' <summary>The host hands its objects (the Application) to the add-in by type.</summary>
        Protected Function GetHostItem(Of T)(type As Type, cookie As String) As T
            ' The cookie is ignored here and the item is whatever the service provider holds for
            ' the type, unlike VSTO, which asks the host for the item that the cookie names.
            Return CType(services.GetService(type), T)
        End Function

        Private Sub EntryInitialize() Implements Microsoft.VisualStudio.Tools.Applications.Runtime.IEntryPoint.Initialize
            Initialize()
        End Sub
        Private Sub EntryInitializeDataBindings() Implements Microsoft.VisualStudio.Tools.Applications.Runtime.IEntryPoint.InitializeDataBindings
            InitializeDataBindings()
        End Sub
        Private Sub EntryFinishInitialization() Implements Microsoft.VisualStudio.Tools.Applications.Runtime.IEntryPoint.FinishInitialization
            FinishInitialization()
        End Sub
    End Class
End Namespace

Namespace Microsoft.Office.Tools.Ribbon
    Public Enum RibbonControlIdType
        Custom = 0
        Office = 1
    End Enum

    Public Class RibbonUIEventArgs
        Inherits EventArgs
    End Class

    Public Class RibbonControlEventArgs
        Inherits EventArgs
        Public ReadOnly Property Control As RibbonControl
        Public Sub New(control As RibbonControl)
            Me.Control = control
        End Sub
    End Class

    Public Class RibbonControlId
        Public Property ControlIdType As RibbonControlIdType
    End Class

    ''' <summary>Raised whenever a label, tip or Enabled changes, so that the host can redraw.</summary>
    Public Class RibbonComponent
        Inherits Component
        ''' <summary>
        ''' Shared, so one handler hears changes from every control of every ribbon; VSTO's
        ''' RibbonComponent has no such event.
        ''' </summary>
        Public Shared Event Changed As EventHandler
        Public Property Name As String
        Protected Shared Sub OnChanged(sender As Object)
            RaiseEvent Changed(sender, EventArgs.Empty)
        End Sub
        Public Sub SuspendLayout()
        End Sub
        Public Sub ResumeLayout(Optional performLayout As Boolean = True)
        End Sub
        Public Sub PerformLayout()
        End Sub
    End Class

    Public Class RibbonControl
        Inherits RibbonComponent
        Private m_Enabled As Boolean = True
        Private m_Label As String
        Public Property Enabled As Boolean
            Get
                Return m_Enabled
            End Get
            Set(value As Boolean)
                m_Enabled = value
                OnChanged(Me)
            End Set
        End Property
        Public Property Label As String
            Get
                Return m_Label
            End Get
            Set(value As String)
                m_Label = value
                OnChanged(Me)
            End Set
        End Property
        ''' <summary>
        ''' ShowImage, OfficeImageId and ControlSize change without raising Changed, whereas VSTO
        ''' updates the ribbon when a property is set at run time.
        ''' </summary>
        Public Property ShowImage As Boolean
        Public Property OfficeImageId As String
        Public Property ControlSize As Microsoft.Office.Core.RibbonControlSize
    End Class

    Public Class RibbonButton
        Inherits RibbonControl
        Private m_ScreenTip As String
        Public Event Click As EventHandler(Of RibbonControlEventArgs)
        ''' <summary>
        ''' Description, ImageName, SuperTip and KeyTip likewise raise no Changed here; only
        ''' ScreenTip does.
        ''' </summary>
        Public Property Description As String
        Public Property ImageName As String
        Public Property SuperTip As String
        Public Property KeyTip As String
        Public Property ScreenTip As String
            Get
                Return m_ScreenTip
            End Get
            Set(value As String)
                m_ScreenTip = value
                OnChanged(Me)
            End Set
        End Property
        ''' <summary>What the ribbon does when the user clicks an enabled button.</summary>
        Public Sub PerformClick()
            If Enabled Then RaiseEvent Click(Me, New RibbonControlEventArgs(Me))
        End Sub
    End Class

    Public Class RibbonMenu
        Inherits RibbonControl
        Public ReadOnly Property Items As New List(Of RibbonControl)
    End Class

    Public Class RibbonGroup
        Inherits RibbonComponent
        ''' <summary>
        ''' A group's or tab's Label raises no Changed here, unlike the control Label above.
        ''' </summary>
        Public Property Label As String
        Public ReadOnly Property Items As New List(Of RibbonControl)
    End Class

    Public Class RibbonTab
        Inherits RibbonComponent
        Public Property Label As String
        Public ReadOnly Property ControlId As New RibbonControlId
        Public ReadOnly Property Groups As New List(Of RibbonGroup)
    End Class

    Public Class RibbonOfficeMenu
        Public ReadOnly Property Items As New List(Of RibbonControl)
    End Class

    Public Class RibbonFactory
        Public Function CreateRibbonTab() As RibbonTab
            Return New RibbonTab
        End Function
        Public Function CreateRibbonGroup() As RibbonGroup
            Return New RibbonGroup
        End Function
        Public Function CreateRibbonButton() As RibbonButton
            Return New RibbonButton
        End Function
        Public Function CreateRibbonMenu() As RibbonMenu
            Return New RibbonMenu
        End Function
    End Class

    Public Class RibbonBase
        Inherits Component
        Public Event Load As EventHandler(Of RibbonUIEventArgs)
        Public ReadOnly Property Factory As RibbonFactory
        Public ReadOnly Property OfficeMenu As New RibbonOfficeMenu
        Public ReadOnly Property Tabs As New List(Of RibbonTab)
        Public Property RibbonType As String
        Public Property Name As String
        Public Sub New(factory As RibbonFactory)
            Me.Factory = factory
        End Sub
        Public Sub SuspendLayout()
        End Sub
        Public Sub ResumeLayout(Optional performLayout As Boolean = True)
        End Sub
        Friend Sub OnLoad()
            RaiseEvent Load(Me, New RibbonUIEventArgs)
        End Sub
    End Class

    ''' <summary>Holds the add-in's ribbons; each is created and loaded on first use.</summary>
    Public Class RibbonCollectionBase
        Private ReadOnly ribbons As New List(Of RibbonBase)
        Public Sub New(factory As RibbonFactory)
        End Sub
        Protected Function GetRibbon(Of T As {RibbonBase, New})() As T
            Dim found = ribbons.OfType(Of T)().FirstOrDefault()
            If found Is Nothing Then
                found = New T
                ribbons.Add(found)
                found.OnLoad()
            End If
            Return found
        End Function
    End Class
End Namespace
