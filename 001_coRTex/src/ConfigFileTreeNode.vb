' Holds one element of a parsed or to-be-written configuration: its name, ordered attributes, text
' value, children and a parent link, which ExitGroup and EndGroup follow upward.
Option Compare Text

Imports System.Collections.Generic

Class ConfigFileTreeNode
    Private m_Children As New List(Of ConfigFileTreeNode)()
    Private m_Name As String
    Private Class Attribute
        Public m_Name, m_Value As [String]
        Public Sub New(name As String, value As String)
            m_Name = name
            m_Value = value
        End Sub
    End Class
    ''' <summary>
    ''' A List keeps attributes in insertion order, which is the order the writer emits them and the
    ''' order index access uses.
    ''' </summary>
    Private m_attributes As New List(Of Attribute)()
    Private m_Value As String
    Private m_Parent As ConfigFileTreeNode

    Sub New(name As String, par As ConfigFileTreeNode)
        m_Name = name
        m_Parent = par
    End Sub

    Function GetParent() As ConfigFileTreeNode
        Return m_Parent
    End Function

    Function GetName() As String
        Return m_Name
    End Function
    Sub SetValue(val As String)
        m_Value = val
    End Sub
    Function GetValue() As String
        Return m_Value
    End Function
    Public Overrides Function ToString() As String
        Return m_Name & ": """"" + m_Value + """"""
    End Function

    Function AddChild(name As String) As ConfigFileTreeNode
        Dim child As New ConfigFileTreeNode(name, Me)
        m_Children.Add(child)
        Return child
    End Function
    ''' <summary>
    ''' Unlike AddChild(name), this does not set the parent; the node must already have been built
    ''' with Me as its parent, as ReadNode does.
    ''' </summary>
    Sub AddChild(node As ConfigFileTreeNode)
        m_Children.Add(node)
    End Sub

    ''' <summary>
    ''' Option Compare Text makes this match case-insensitive; the first match wins among duplicates
    ''' and Nothing is returned when none matches.
    ''' </summary>
    Function GetChild(name As String) As ConfigFileTreeNode
        Dim child As ConfigFileTreeNode = Nothing
        For Each child In m_Children
            If child.m_Name = name Then
                Return child
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Throws ArgumentOutOfRangeException unless i is from 0 to GetNumChildren() - 1.
    ''' </summary>
    Function GetChild(i As Integer) As ConfigFileTreeNode
        Return m_Children(i)
    End Function
    Function GetNumChildren() As Integer
        Return m_Children.Count
    End Function

    Sub AddAttribute(name As String, value As String)
        m_attributes.Add(New Attribute(name, value))
    End Sub
    ''' <summary>
    ''' Same rules as GetChild(name): case-insensitive, first match, Nothing when absent.
    ''' </summary>
    Function GetAttributeValue(name As String) As String
        Dim a As Attribute
        For Each a In m_attributes
            If a.m_Name = name Then
                Return a.m_Value
            End If
        Next
        Return Nothing
    End Function
    Function GetAttributeName(i As Integer) As String
        Return m_attributes(i).m_Name
    End Function
    Function GetAttributeValue(i As Integer) As String
        Return m_attributes(i).m_Value
    End Function
    Function GetNumAttributes() As Integer
        Return m_attributes.Count
    End Function
End Class
