''' <summary>
''' Exposes analog-graph settings as properties whose getters and setters pass straight through to
''' the native graph module by string key, so a property grid bound to this descriptor shows and
''' edits the module's live values. The private fields hold defaults and the last value set or read,
''' each getter seeds its lookup with its field, and the constructor fixes the order in which the
''' grid lists the properties.
''' </summary>
Class AnalogGraphProperties
    Inherits OrderedPropertyTypeDescriptor
#Region " Data Members "

    Private m_bAutoScale As Boolean = False
    Private m_bUniformScale As Boolean = False
    Private m_nMaxRows As Integer = 6
    Private m_LineWidth As Single = 2.0!

#End Region

    Public Sub New()
        ' The strings must match the property names below exactly, since they set the order in
        ' which the grid shows them.
        SetPropertyOrder(New String() {"PageTitle", "AutoScale", "UniformScale", "LineWidth", "MaxRows"})
    End Sub

    Public Property Name() As String
        Get
            ' Unlike the other getters, this one has no cached field to start the lookup from.
            Dim retVal As Object = Nothing
            EVaRT_dll_Declarations.AnalogGraphs_GetProperty("Name", retVal)
            Return CStr(retVal)
        End Get
        Set(ByVal value As String)
            EVaRT_dll_Declarations.AnalogGraphs_SetProperty("Name", value)
        End Set
    End Property


    Public Property PageTitle() As String
        Get
            ' The native call fills this builder, which starts with room for 1024 characters.
            Dim sb As New System.Text.StringBuilder(1024)
            EVaRT_dll_Declarations.AnalogGraphs_GetSelectedPageTitle(sb)
            Return sb.ToString()
        End Get
        Set(ByVal value As String)
            EVaRT_dll_Declarations.AnalogGraphs_SetSelectedPageTitle(value)
        End Set
    End Property


    Public Property AutoScale() As Boolean
        Get
            ' Seeded with the cached field, so that value comes back if the module leaves the
            ' argument as it is; unlike UniformScale and MaxRows, this getter does not store the
            ' result in the field.
            Dim retVal As Object = m_bAutoScale
            EVaRT_dll_Declarations.AnalogGraphs_GetProperty("AutoScale", retVal)
            Return CBool(retVal)
        End Get
        Set(ByVal value As Boolean)
            m_bAutoScale = value
            EVaRT_dll_Declarations.AnalogGraphs_SetProperty("AutoScale", value)
        End Set
    End Property

    Public Property UniformScale() As Boolean
        Get
            Dim retVal As Object = m_bUniformScale
            EVaRT_dll_Declarations.AnalogGraphs_GetProperty("UniformScale", retVal)
            m_bUniformScale = CBool(retVal)
            Return m_bUniformScale
        End Get
        Set(ByVal value As Boolean)
            m_bUniformScale = value
            EVaRT_dll_Declarations.AnalogGraphs_SetProperty("UniformScale", value)
        End Set
    End Property


    Public Property MaxRows() As Integer
        Get
            Dim retVal As Object = m_nMaxRows
            EVaRT_dll_Declarations.AnalogGraphs_GetProperty("MaxRows", retVal)
            m_nMaxRows = CInt(retVal)
            Return m_nMaxRows
        End Get
        Set(ByVal value As Integer)
            m_nMaxRows = value
            EVaRT_dll_Declarations.AnalogGraphs_SetProperty("MaxRows", value)
        End Set
    End Property


    Public Property LineWidth() As Integer
        Get
            Dim retVal As Object = m_LineWidth
            EVaRT_dll_Declarations.AnalogGraphs_GetProperty("LineWidth", retVal)
            ' CInt rounds to the nearest even integer at a half, so a width of 2.5 reads back as
            ' 2.
            Return CInt(retVal)
        End Get
        Set(ByVal value As Integer)
            m_LineWidth = value
            EVaRT_dll_Declarations.AnalogGraphs_SetProperty("LineWidth", value)
        End Set
    End Property


End Class
