' Builds a ConfigFileTreeNode tree in memory through BeginGroup, WriteValue and EndGroup, and
' writes it to the file as indented XML only in EndWrite. BeginWrite opens the XmlWriter and picks
' the root: the reader's current node, a new named node, or none, in which case the first
' BeginGroup makes the root. WriteValue, BeginGroup, EndGroup and EndWrite do nothing while no
' writer is open.
Imports System.Xml

Class ConfigFileWriter
    Private m_Writer As XmlWriter
    Private m_Root As ConfigFileTreeNode
    Private m_CurNode As ConfigFileTreeNode

    ''' <summary>
    ''' The reader's tree is used as is, not copied, so groups and values added here join the loaded
    ''' data, including changes made with ChangeValue.
    ''' </summary>
    Function BeginWrite(fileName As String, reader As ConfigFileReader, bShowErrorMsg As Boolean) As Boolean
        Try
            Dim settings As New XmlWriterSettings()
            settings.Indent = True
            m_Writer = XmlWriter.Create(fileName, settings)
            m_Root = reader.GetCurNode()
            m_CurNode = m_Root
        Catch e As Exception
            If bShowErrorMsg Then
                GlobalScope.MsgBox("Could not open " + fileName + " for writing. Verify that it is not Read-Only.", MsgBoxStyle.OkOnly, Nothing)
            End If
            Return False
        End Try

        Return True
    End Function
    Function BeginWrite(fileName As String, rootName As String, bShowErrorMsg As Boolean) As Boolean
        Try
            Dim settings As New XmlWriterSettings()
            settings.Indent = True
            m_Writer = XmlWriter.Create(fileName, settings)

            If rootName Is Nothing Then
                m_Root = Nothing
            Else
                m_Root = New ConfigFileTreeNode(rootName, Nothing)
            End If

            m_CurNode = m_Root
        Catch e As Exception
            If bShowErrorMsg Then
                GlobalScope.MsgBox("Could not open " + fileName + " for writing. Verify that it is not Read-Only.", MsgBoxStyle.OkOnly, Nothing)
            End If
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Finally closes the file and clears state even if serialization throws.
    ''' </summary>
    Sub EndWrite()
        If m_Writer Is Nothing Then
            Return
        End If

        Try
            WriteNode(m_Writer, m_Root)
            m_Writer.Flush()
        Finally
            m_Writer.Close()
            Cleanup()
        End Try
    End Sub
    ''' <summary>
    ''' Closes the writer without serializing the tree, discarding everything added.
    ''' </summary>
    Sub CancelWrite()
        If m_Writer IsNot Nothing Then
            m_Writer.Close()
        End If
        Cleanup()
    End Sub
    Private Sub Cleanup()
        m_Writer = Nothing
        m_Root = Nothing
        m_CurNode = Nothing
    End Sub

    ''' <summary>
    ''' Attributes go right after the start element, as XmlWriter requires, then any text, then
    ''' children in order, recursively.
    ''' </summary>
    Private Sub WriteNode(writer As XmlWriter, node As ConfigFileTreeNode)
        Dim i As Integer
        writer.WriteStartElement(node.GetName())

        Dim n As Integer = node.GetNumAttributes()
        For i = 0 To n - 1
            writer.WriteStartAttribute(node.GetAttributeName(i))
            writer.WriteValue(node.GetAttributeValue(i))
            writer.WriteEndAttribute()
        Next

        Dim val As String = node.GetValue()
        If val IsNot Nothing Then
            writer.WriteValue(node.GetValue())
        End If

        Dim nChildren As Integer = node.GetNumChildren()
        For i = 0 To nChildren - 1
            WriteNode(writer, node.GetChild(i))
        Next
        writer.WriteEndElement()
    End Sub

    ''' <summary>
    ''' Adds a leaf child under the current group without moving into it. attrs is name, value pairs
    ''' and needs an even length; a pair with either half Nothing is skipped.
    ''' </summary>
    Sub WriteValue(name As String, value As Object, ParamArray attrs As String())
        If m_Writer Is Nothing Then
            Return
        End If

        Dim child As ConfigFileTreeNode = m_CurNode.AddChild(name)

        ' CType converts the value to text; Nothing leaves no value, so WriteNode emits no text
        ' for this child.
        child.SetValue(CType(value, String))

        For i As Integer = 0 To attrs.Length - 1 Step 2
            If Not IsNothing(attrs(i + 0)) AndAlso Not IsNothing(attrs(i + 1)) Then
                child.AddAttribute(attrs(i + 0), attrs(i + 1))
            End If
        Next
    End Sub
    ''' <summary>
    ''' Makes the new child the current node; each call must be matched by EndGroup.
    ''' </summary>
    Sub BeginGroup(name As String, ParamArray attrs As String())
        If m_Writer Is Nothing Then
            Return
        End If

        Dim child As ConfigFileTreeNode
        If m_Root Is Nothing Then
            m_Root = New ConfigFileTreeNode(name, Nothing)
            child = m_Root
        Else
            child = m_CurNode.AddChild(name)
        End If

        For i As Integer = 0 To attrs.Length - 1 Step 2
            If Not IsNothing(attrs(i + 0)) AndAlso Not IsNothing(attrs(i + 1)) Then
                child.AddAttribute(attrs(i + 0), attrs(i + 1))
            End If
        Next
        m_CurNode = child
    End Sub
    Sub EndGroup()
        If m_Writer Is Nothing Then
            Return
        End If

        m_CurNode = m_CurNode.GetParent()
    End Sub
End Class
