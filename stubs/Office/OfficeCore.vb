' Stand-in for Microsoft Office's shared library (Microsoft.Office.Core): a document's custom
' properties (DocumentProperties / DocumentProperty) and the enumerations the add-in names.
Namespace Microsoft.Office.Core

    ''' <summary>
    ''' Keeps a document's custom properties in a plain list of DocumentProperty objects. Adding a
    ''' property converts its value to the declared type, and so does every later assignment, with
    ''' Missing or Nothing stored as Nothing. Delete removes the property from its owner's list.
    ''' </summary>
    Public Enum MsoDocProperties
        msoPropertyTypeNumber = 1 : msoPropertyTypeBoolean = 2 : msoPropertyTypeDate = 3 : msoPropertyTypeString = 4
        msoPropertyTypeFloat = 5
    End Enum

    Public Enum DocProperties
        offPropertyTypeNumber = 1 : offPropertyTypeBoolean = 2 : offPropertyTypeDate = 3 : offPropertyTypeString = 4
        offPropertyTypeFloat = 5
    End Enum

    Public Enum MsoLanguageID
        msoLanguageIDEnglishUS = 1033 : msoLanguageIDFrench = 1036
    End Enum

    Public Enum RibbonControlSize
        RibbonControlSizeRegular = 0 : RibbonControlSizeLarge = 1
    End Enum

    ' A document's custom properties: found by name (case-insensitive) or 1-based position.
    Public Class DocumentProperties
        Implements IEnumerable
        Friend ReadOnly List As New List(Of DocumentProperty)

        Default Public ReadOnly Property Item(Index As Object) As DocumentProperty
            Get
                If TypeOf Index Is String Then
                    Dim p = List.Find(Function(x) String.Equals(x.Name, CStr(Index), StringComparison.OrdinalIgnoreCase))
                    If p Is Nothing Then Throw New ArgumentException("Invalid procedure call or argument: no property named " & CStr(Index))
                    Return p
                End If
                Return List(CInt(Index) - 1)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        ''' <summary>
        ''' LinkToContent and LinkSource are ignored here, unlike Office, where a True LinkToContent
        ''' links the property to content in the document.
        ''' </summary>
        Public Function Add(Name As String, LinkToContent As Boolean, Optional Type As Object = Nothing, Optional Value As Object = Nothing, Optional LinkSource As Object = Nothing) As DocumentProperty
            If List.Exists(Function(x) String.Equals(x.Name, Name, StringComparison.OrdinalIgnoreCase)) Then
                Throw New ArgumentException("Invalid procedure call or argument: the property " & Name & " already exists")
            End If
            Dim t As MsoDocProperties = If(Type Is Nothing OrElse TypeOf Type Is Global.System.Reflection.Missing, MsoDocProperties.msoPropertyTypeString, CType(CInt(Type), MsoDocProperties))
            Dim p As New DocumentProperty(Me, Name, t)
            p.Value = Value
            List.Add(p)
            Return p
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return List.ToList().GetEnumerator()
        End Function
    End Class

    Public Class DocumentProperty
        Private ReadOnly Owner As DocumentProperties
        Private _value As Object

        Friend Sub New(owner As DocumentProperties, name As String, type As MsoDocProperties)
            Me.Owner = owner : Me.Name = name : Me.Type = type
        End Sub

        Public ReadOnly Property Name As String
        Public ReadOnly Property Type As MsoDocProperties

        ' The value is kept in the property's type, as Office converts it on assignment.
        Public Property Value As Object
            Get
                Return _value
            End Get
            Set(v As Object)
                If v Is Nothing OrElse TypeOf v Is Global.System.Reflection.Missing Then _value = Nothing : Return
                Select Case Type
                    Case MsoDocProperties.msoPropertyTypeNumber : _value = CInt(v)
                    Case MsoDocProperties.msoPropertyTypeFloat : _value = CDbl(v)
                    Case MsoDocProperties.msoPropertyTypeBoolean : _value = CBool(v)
                    Case MsoDocProperties.msoPropertyTypeDate : _value = CDate(v)
                    Case Else : _value = CStr(v)
                End Select
            End Set
        End Property

        Public Sub Delete()
            Owner.List.Remove(Me)
        End Sub
    End Class

End Namespace
