''' <summary>
''' The add-in's shared entry points, as the VSTO designer generates them: the factory the host
''' passed in, the add-in instance and its ribbons.
''' </summary>
Friend NotInheritable Class Globals

    Private Shared _ThisAddIn As ThisAddIn
    Private Shared _factory As Global.Microsoft.Office.Tools.Factory
    Private Shared _ThisRibbonCollection As ThisRibbonCollection

    Private Sub New()
    End Sub

    Friend Shared Property ThisAddIn() As ThisAddIn
        Get
            Return _ThisAddIn
        End Get
        Set(value As ThisAddIn)
            _ThisAddIn = value
        End Set
    End Property

    Friend Shared Property Factory() As Global.Microsoft.Office.Tools.Factory
        Get
            Return _factory
        End Get
        Set(value As Global.Microsoft.Office.Tools.Factory)
            _factory = value
        End Set
    End Property

    Friend Shared ReadOnly Property Ribbons() As ThisRibbonCollection
        Get
            If _ThisRibbonCollection Is Nothing Then
                _ThisRibbonCollection = New ThisRibbonCollection(_factory.GetRibbonFactory())
            End If
            Return _ThisRibbonCollection
        End Get
    End Property
End Class
