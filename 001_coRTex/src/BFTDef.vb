''' <summary>
'''  An abstract class which represents Boolean Fact Template definition objects (used as a basis for Facts on the Behavior tree.)
''' </summary>
Friend MustInherit Class BFTDef
    Inherits Def

    ''' <summary>
    ''' Holds the index given to the constructor.
    ''' </summary>
    Protected m_Index As Integer

    'If you insert, delete, or change the names of the following properties, you must also update the 
    '"Shared Sub New()" function generating Class/Property names for this class type in module 
    '"Module_XmlExportProperties". If you do not, the Component Configuration dialog will fail to 
    'configure properly.

    Sub New(ByVal Index As Integer)
        m_Index = Index
    End Sub
    ''' <summary>
    ''' The display name is looked up from a string resource key, not given as literal text.
    ''' </summary>
    <DisplayNameAttributeLocalizer(BFTDefResourceStrings.MarkersetDisplayName)> _
    Public MustOverride Property MarkerSet() As String
    Public Overridable ReadOnly Property EnabledForLive_String() As String
        Get
            ' Returns an empty string unless a subclass overrides it.
            Return ""
        End Get
    End Property
    Public Overridable ReadOnly Property EnabledForPost_String() As String
        Get
            Return ""
        End Get
    End Property
End Class
