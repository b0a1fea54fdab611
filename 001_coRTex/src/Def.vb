''' <summary>
''' Attribute subclasses use the text given to their constructors as a resource key and fetch the
''' property-grid display name, category or description from the project's resources. Def is the
''' abstract base for grid-editable model objects: each reports a numeric type id, a name and a
''' selection flag, and reloads its values from the model when GetValues runs.
''' </summary>
Class DisplayNameAttributeLocalizer
    Inherits System.ComponentModel.DisplayNameAttribute
    Private ReadOnly resourceName As String

    Public Sub New(ByVal displayName As String)
        MyBase.New(displayName)
        resourceName = displayName
    End Sub
    ''' <summary>
    ''' Looked up on every read, so nothing is cached here; ResourceManager.GetString gives Nothing
    ''' when the key is absent.
    ''' </summary>
    Public Overrides ReadOnly Property DisplayName() As String
        Get
            Return My.Resources.ResourceManager.GetString(resourceName)
        End Get
    End Property
End Class

Class CategoryAttributeLocalizer
    Inherits System.ComponentModel.CategoryAttribute
    Public Sub New(ByVal category As String)
        MyBase.New(category)
        Call GetLocalizedString(category)
    End Sub


    ''' <summary>
    ''' CategoryAttribute calls this on the first read of Category and keeps the original key when
    ''' it returns Nothing.
    ''' </summary>
    Protected Overrides Function GetLocalizedString(ByVal Key As String) As String
        Return My.Resources.ResourceManager.GetString(Key)
    End Function
End Class
Class DescriptionAttributeLocalizer
    Inherits System.ComponentModel.DescriptionAttribute
    Private ReadOnly resourceName As String

    Public Sub New(ByVal description As String)
        MyBase.New(description)
        resourceName = description
    End Sub
    Public Overrides ReadOnly Property Description() As String
        Get
            Return My.Resources.ResourceManager.GetString(resourceName)
        End Get
    End Property
End Class


Friend MustInherit Class Def
    Inherits OrderedPropertyTypeDescriptor

    ''' <summary>
    ''' One scratch buffer shared by every Def instance for names fetched from the model; 512 is
    ''' only its starting capacity.
    ''' </summary>
    Protected Shared m_sbNameSpace As New Text.StringBuilder(512)

#Region "required from inheritors"
    Public MustOverride Sub GetValues()

    Public MustOverride ReadOnly Property TypeId() As Integer
    Public MustOverride ReadOnly Property Name() As String
    Public MustOverride Property Selected() As Boolean

#End Region

    Public Overridable Function IsType(ByVal iType As Integer) As Boolean
        Return iType = TypeId
    End Function


End Class
