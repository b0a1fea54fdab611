' Loads a whole XML file into a ConfigFileTreeNode tree in one pass, then answers typed lookups
' from that tree. EnterGroup moves m_CurNode down to a matching child and ExitGroup moves it back
' to its parent; each ReadValue is its own EnterGroup, read, ExitGroup. A missing group leaves
' m_CurNode in place and raises m_nInvalidPathDepth, so reads below it return defaults and
' balanced exits return to the right node. Option Compare Text makes the = and <> name comparisons
' case-insensitive.
Option Compare Text

Imports System.Xml

Class ConfigFileReader
    Private m_Reader As XmlReader
    Private m_Root As ConfigFileTreeNode
    Private m_CurNode As ConfigFileTreeNode

    ''' <summary>
    ''' Count of unexited EnterGroup calls since a group was not found; at node A, entering missing
    ''' X then Y gives 2, and two ExitGroup calls return it to 0 with A still current.
    ''' </summary>
    Private m_nInvalidPathDepth As Integer
    Sub New()
        m_nInvalidPathDepth = 0
    End Sub

    Function GetCurNode() As ConfigFileTreeNode
        Return m_CurNode
    End Function

    ''' <summary>
    ''' The file is parsed fully and closed here, and any exception gives False. If rootName names
    ''' no child of the top node it still returns True, but m_CurNode is Nothing and every read
    ''' returns its default.
    ''' </summary>
    Function BeginRead(fileName As String, rootName As String) As Boolean
        Try
            m_nInvalidPathDepth = 0

            Dim settings As New XmlReaderSettings()
            settings.IgnoreComments = True
            settings.IgnoreWhitespace = True
            m_Reader = XmlReader.Create(fileName, settings)

            ' The document element becomes a child of this top node, hence the GetChild lookup
            ' below.
            m_Root = ReadNode(Nothing)
            m_Reader.Close()

            If rootName Is Nothing Then
                m_CurNode = m_Root
            Else
                m_CurNode = m_Root.GetChild(rootName)
            End If
            Return True
        Catch e As Exception
        Finally
            If m_Reader IsNot Nothing Then m_Reader.Close()
        End Try

        Return False
    End Function

    Sub EndRead()
        m_CurNode = Nothing
        m_Root = Nothing
        m_Reader = Nothing
    End Sub

    ''' <summary>
    ''' Reads until the end tag closing this node's element; elements become children and text
    ''' becomes the value, a later text node replacing an earlier one.
    ''' </summary>
    Private Function ReadNode(parent As ConfigFileTreeNode) As ConfigFileTreeNode
        Dim node As New ConfigFileTreeNode(m_Reader.Name, parent)

        While m_Reader.Read()
            If m_Reader.NodeType = XmlNodeType.Attribute Then
                node.AddAttribute(m_Reader.Name, m_Reader.Value)
            ElseIf m_Reader.NodeType = XmlNodeType.Element Then
                ' Attributes are copied out first because recursion moves the reader past them;
                ' MoveToElement then puts the reader back on the element.
                Dim names As String() = New String(m_Reader.AttributeCount - 1) {}
                Dim values As String() = New String(m_Reader.AttributeCount - 1) {}

                Dim i As Integer = 0
                While m_Reader.MoveToNextAttribute()
                    names(i) = m_Reader.Name
                    values(i) = m_Reader.Value
                    i = i + 1
                End While
                m_Reader.MoveToElement()

                Dim child As ConfigFileTreeNode

                ' An empty element has no EndElement, so recursing would pull its following
                ' siblings into it.
                If m_Reader.IsEmptyElement Then
                    child = New ConfigFileTreeNode(m_Reader.Name, node)
                Else
                    child = ReadNode(node)
                End If

                For i = 0 To names.Length - 1
                    child.AddAttribute(names(i), values(i))
                Next

                node.AddChild(child)
            ElseIf m_Reader.NodeType = XmlNodeType.Text Then
                node.SetValue(m_Reader.Value)
            ElseIf m_Reader.NodeType = XmlNodeType.EndElement Then
                Exit While
            End If
        End While

        Return node
    End Function
    Function ReadValue(name As String, defVal As String, ParamArray attrs As String()) As String
        If m_CurNode Is Nothing Then Return defVal

        EnterGroup(name, attrs)
        Dim val As String
        If m_nInvalidPathDepth > 0 Then
            val = defVal
        Else
            val = GetValue()
            If val Is Nothing Then
                val = defVal
            End If
        End If
        ExitGroup()
        Return val
    End Function
    ''' <summary>
    ''' Boolean.TryParse accepts only True or False, in any case, so a value of 1 yields defVal.
    ''' </summary>
    Function ReadValue(name As String, defVal As Boolean, ParamArray attrs As String()) As Boolean
        If m_CurNode Is Nothing Then Return defVal

        EnterGroup(name, attrs)
        Dim val As Boolean
        If m_nInvalidPathDepth > 0 Then
            val = defVal
        Else
            If Not Boolean.TryParse(GetValue(), val) Then
                val = defVal
            End If
        End If
        ExitGroup()
        Return val
    End Function
    Function ReadValue(name As String, defVal As Integer, ParamArray attrs As String()) As Integer
        If m_CurNode Is Nothing Then Return defVal

        EnterGroup(name, attrs)
        Dim val As Integer
        If m_nInvalidPathDepth > 0 Then
            val = defVal
        Else
            If Not Integer.TryParse(GetValue(), val) Then
                val = defVal
            End If
        End If
        ExitGroup()
        Return val
    End Function
    Function ReadValue(name As String, defVal As Double, ParamArray attrs As String()) As Double
        If m_CurNode Is Nothing Then Return defVal

        EnterGroup(name, attrs)
        Dim val As Double
        If m_nInvalidPathDepth > 0 Then
            val = defVal
        Else
            If Not Double.TryParse(GetValue(), val) Then
                val = defVal
            End If
        End If
        ExitGroup()
        Return val
    End Function

    ''' <summary>
    ''' attrs holds name, value pairs. A child matches when its name equals name, its attribute
    ''' count is half of attrs.Length, and each of its attributes named in attrs has the paired
    ''' value; the first match becomes current.
    ''' </summary>
    Sub EnterGroup(name As String, ParamArray attrs As String())
        If m_CurNode Is Nothing Then
            Return
        End If

        ' Below a missing group nothing is searched; the level is only counted for ExitGroup to
        ' undo.
        If m_nInvalidPathDepth > 0 Then
            m_nInvalidPathDepth += 1
            Return
        End If

        Dim nChildren As Integer = m_CurNode.GetNumChildren()
        For i As Integer = 0 To nChildren - 1
            Dim child As ConfigFileTreeNode = m_CurNode.GetChild(i)
            If child IsNot Nothing AndAlso child.GetName() = name AndAlso child.GetNumAttributes() = attrs.Length / 2 Then
                Dim bMatch As Boolean = True


                Dim nAttrs As Integer = child.GetNumAttributes()
                For j As Integer = 0 To nAttrs - 1
                    If attrs(2 * j + 1) <> child.GetAttributeValue(attrs(2 * j)) Then
                        bMatch = False
                        Exit For
                    End If
                Next

                If Not bMatch Then
                    Continue For
                Else
                    m_CurNode = child
                    Return
                End If
            End If
        Next
        m_nInvalidPathDepth += 1
    End Sub
    Sub ExitGroup()
        If m_CurNode Is Nothing Then
            Return
        End If

        If m_nInvalidPathDepth = 0 Then
            m_CurNode = m_CurNode.GetParent()
        Else
            m_nInvalidPathDepth -= 1
        End If
    End Sub

    Private Function GetValue() As String
        Return m_CurNode.GetValue()
    End Function

    Function GetNumGroups() As Integer
        If m_CurNode Is Nothing Then
            Return 0
        End If
        Return m_CurNode.GetNumChildren()
    End Function
    Function GetGroupName(i As Integer) As String
        Return m_CurNode.GetChild(i).GetName()
    End Function
    ''' <summary>
    ''' Moves by index, so i must be from 0 to GetNumGroups() - 1; ExitGroup returns to the parent.
    ''' </summary>
    Sub EnterGroup(i As Integer)
        If m_CurNode Is Nothing Then
            Return
        End If
        m_CurNode = m_CurNode.GetChild(i)
    End Sub

    ''' <summary>
    ''' Sets the text of the first child with this name and no attributes. String.Equals is ordinal,
    ''' so unlike the = lookups this match is case-sensitive.
    ''' </summary>
    Function ChangeValue(name As String, value As Object) As Boolean
        If m_CurNode Is Nothing Then
            Return False
        End If

        Dim nChildren As Integer = m_CurNode.GetNumChildren()
        For i As Integer = 0 To nChildren - 1
            Dim child As ConfigFileTreeNode = m_CurNode.GetChild(i)

            If String.Equals(name, child.GetName()) AndAlso child.GetNumAttributes() = 0 Then
                child.SetValue(CType(value, String))
                Return True
            End If
        Next

        Return False
    End Function
    ''' <summary>
    ''' True only while a current node exists and no entered group is missing.
    ''' </summary>
    Function InValidPath() As Boolean
        Return If((m_CurNode IsNot Nothing AndAlso m_nInvalidPathDepth <= 0), True, False)
    End Function
End Class
