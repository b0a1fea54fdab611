' Implements one row of a task workflow as a user control: it shows a task's name, builds input
' controls for a workflow task's parameters, runs the task and saves it as XML. The constructor
' refreshes item lists in Actions for some task categories and, when loading, restores saved
' values into the four *ParamValue properties. It then calls AddParameterInputRows, which seeds
' the new controls from those properties. DoTask reads the controls back into the properties
' before calling Perform, while a background thread animates a progress bar. Write runs DoTask
' with m_isSaving set, so the properties hold the latest input without the task running, then
' writes them as attributes.
Option Compare Text

Imports System.Xml
Imports System.Threading
Imports System.ComponentModel
Imports System.Reflection
Partial Friend Class WorkflowItem
    ''' <summary>
    ''' Background thread that animates m_Progress while DoTask runs; it is Nothing when no run is
    ''' in progress, which is how DoTask decides whether to start one.
    ''' </summary>
    Private m_ProgressThread As Thread = Nothing
    ''' <summary>
    ''' Set True by DoTask before the progress thread starts and False once the task is done; the
    ''' progress loop polls it to know when it may stop.
    ''' </summary>
    Private m_ProgressThreadAlive As Boolean = False

    'link references between Workflow Tasks and the Actions which execute
    Private m_backgroundWorker As BackgroundWorker
    ''' <summary>
    ''' The task this row runs, either a plain hotkey task or a WorkflowTask.
    ''' </summary>
    Private m_Task As HotKeyTask = Nothing
    ''' <summary>
    ''' Same object as m_Task when it is a WorkflowTask, otherwise Nothing; every parameter-related
    ''' path checks it first.
    ''' </summary>
    Private m_wfTask As WorkflowTask = Nothing
    ''' <summary>
    ''' The move, delete and expand events carry this item so the owner can act on it; the handlers
    ''' here only raise them.
    ''' </summary>
    Public Event MoveUp(ByVal Sender As WorkflowItem)
    Public Event MoveDown(ByVal Sender As WorkflowItem)
    Public Event Delete(ByVal Sender As WorkflowItem)
    Public Event Expand(ByVal Sender As WorkflowItem)

    '20140203 new layout, getting out of board-game style panel
    Dim m_rowLayout As New TableLayoutPanel
    ''' <summary>
    ''' True only while Write calls DoTask, so the input is collected into the properties but
    ''' Perform is not called.
    ''' </summary>
    Private m_isSaving As Boolean = False
    ''' <summary>
    ''' Copied from isFromFile and kept for the life of the control; AddParameterInputRows uses it
    ''' to fill an empty text box from the saved integers.
    ''' </summary>
    Private m_isLoading As Boolean = False

    Public Sub New(ByVal Task As HotKeyTask, Optional ByVal isFromFile As Boolean = False, Optional strLoadedInput As String = "", Optional intLoadedInput As Integer = 0, Optional int2LoadedInput As Integer = 0, Optional boolLoadedInput As Boolean = False, Optional itemCollection As String = Nothing)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Hidden until DoTask runs.
        m_Progress.Visible = False

        ' Add any initialization after the InitializeComponent() call.
        m_lblName.Text = Task.Name

        m_Task = Task
        m_wfTask = TryCast(m_Task, WorkflowTask)
        m_isLoading = isFromFile

        If m_wfTask IsNot Nothing Then
            ' Option Compare Text makes these category checks case-insensitive. The lists are
            ' refreshed and attached before AddParameterInputRows runs below, because the combo
            ' box is filled from ItemCollection only when the rows are built.
            If m_wfTask.Category.Text = My.Resources.strBioFeedTrakControl Then
                Actions.UpdateBioEventList()
                WorkflowTask.SetEventOnFrame.ItemCollection = Actions.BioFeedEvents
                WorkflowTask.SetEventOnCurrentFrame.ItemCollection = Actions.BioFeedEvents
            End If
            If m_wfTask.Category.Text = My.Resources.strMarkerSetControl Then
                Actions.UpdateMarkerList()                              'updates list of markers
                Actions.UpdateCurrentMarkerSetList()                    'updated list of markersets
                Actions.UpdateLocalMarkerSetList()
                Actions.UpdateSystemMarkerSetList()
                WorkflowTask.SelectMarkerByName.ItemCollection = Actions.MarkerList
                WorkflowTask.SelectMarkersetByName.ItemCollection = Actions.CurrentMarkerSetList
                WorkflowTask.LoadLocalMarkerSet.ItemCollection = Actions.LocalMarkerSetList
                WorkflowTask.CopyMSFromSysObjects.ItemCollection = Actions.SystemMarkerSetList
                WorkflowTask.ReplaceMainMarkerSet.ItemCollection = Actions.LocalMarkerSetList
                WorkflowTask.RemoveMarkerSet.ItemCollection = Actions.CurrentMarkerSetList
            End If
            If m_wfTask.Category.Text = My.Resources.strSkBTools Then
                Actions.UpdateSegmentList()
                WorkflowTask.SetSegmentXOffset.ItemCollection = Actions.SegmentList
                WorkflowTask.SetSegmentYOffset.ItemCollection = Actions.SegmentList
                WorkflowTask.SetSegmentZOffset.ItemCollection = Actions.SegmentList
            End If
        End If

        'when loading from file, load thru a paramterized box
        If isFromFile Then
            ' These must be set before AddParameterInputRows so the new controls start with the
            ' saved values.
            StringParamValue = strLoadedInput
            IntParamValue = intLoadedInput
            IntParam2Value = int2LoadedInput
            BoolParamValue = boolLoadedInput

            If (itemCollection IsNot Nothing) Then
                ' Looks up a static property of Actions by the saved name; if none matches, m is
                ' Nothing and ItemCollection is left as it is.
                Dim m As PropertyInfo = GetType(Actions).GetProperty(itemCollection, BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Static)
                ' The name is resolved at run time on the Actions type; the member must return a
                ' String array or the CType fails.
                If m IsNot Nothing Then m_wfTask.ItemCollection = CType(m.GetValue(Nothing, Nothing), String())
            End If

        End If

        '   Only Tasks have paramater lists
        '      this is a quick check for a list of any kind (bool, ComboBox, etc)
        If m_wfTask IsNot Nothing Then
            If m_wfTask.Paramater.Count > 0 Then
                AddParameterInputRows()
            End If
        End If

        ' A 1-pixel black label docked to the bottom draws the separator between items in place of
        ' the control's own border.
        Me.BorderStyle = BorderStyle.None
        'Fake border
        Me.Controls.Add(New Label() With {
                        .Height = 1,
                        .Dock = DockStyle.Bottom,
                        .BackColor = Color.Black})
    End Sub

    ''' <summary>
    ''' Last values entered for the task's parameters: set from the file on load, refreshed from the
    ''' input controls by DoTask, and read by WriteUserInputToFile.
    ''' </summary>
    Public Property StringParamValue As String
    Public Property IntParamValue As Integer
    Public Property IntParam2Value As Integer
    Public Property BoolParamValue As Boolean

    ''' <summary>
    ''' Executes the current Workflow Task.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub DoTask(Optional strParam As String = Nothing, Optional iparam As Integer = 0, Optional iparam2 As Integer = 0, Optional bparam As Boolean = False)
        ' A progress thread that is already running is reused rather than started twice.
        If m_ProgressThread Is Nothing Then
            m_Progress.Visible = True
            m_ProgressThreadAlive = True

            m_ProgressThread = New Thread(AddressOf ProgressThreadFunc)
            m_ProgressThread.Start()
        End If

        ' If for any reason the user checked this box, disregard the parameter, 
        'is just a safeguard to keep the button from even showing up.  We have to check multiple times
        If Not CheckBoxSkip.Checked Then
            'hotkey or workflow tasks is determined here
            If m_wfTask IsNot Nothing AndAlso m_wfTask.HasParameters Then

                Dim p As String
                If m_rowLayout IsNot Nothing Then
                    ' Each parameter row adds exactly two controls to m_rowLayout, the input (or
                    ' the named radio button) first and the label (or the Disabled button) second.
                    ' Stepping by 2 therefore visits only the inputs, and ItemNumber \ 2 is the
                    ' parameter index; for example the control at index 2 belongs to parameter 1.
                    For ItemNumber As Integer = 0 To m_rowLayout.Controls.Count - 1 Step 2
                        If (m_rowLayout.Controls(ItemNumber).GetType() Is GetType(TextBox)) Then   ' condition when the row is a textbox
                            Try
                                p = m_rowLayout.Controls(ItemNumber).Text

                                ' TryParse writes iparam2 on every non-string textbox row and leaves
                                ' it at 0 when the text is not a whole number; text on a string
                                ' parameter is always kept as a string.
                                Dim rowType As Type = Type.GetType(m_wfTask.Paramater(ItemNumber \ 2).ParamType(), True, True)
                                If (rowType IsNot GetType(String) AndAlso Integer.TryParse(p, iparam2)) Then
                                    ' A count of 2 means a single parameter row, so its number
                                    ' goes to the first integer; with more rows, a text box number
                                    ' goes to the second integer, e.g. a combo at row 0 gives
                                    ' iparam and "5" in the row 1 text box gives iparam2 = 5.
                                    If (m_rowLayout.Controls.Count = 2) Then
                                        iparam = CInt(p)
                                        IntParamValue = iparam

                                    Else


                                        iparam2 = CInt(p)
                                        IntParam2Value = iparam2

                                    End If
                                Else

                                    strParam = p
                                    StringParamValue = strParam

                                End If
                            Catch ex As Exception

                            End Try
                        ElseIf (m_rowLayout.Controls(ItemNumber).GetType() Is GetType(RadioButton)) Then
                            ' Only the row's first radio button is read; its Checked state is the
                            ' Boolean value, and the Disabled button is its opposite.
                            Try
                                Dim rb As RadioButton = TryCast(m_rowLayout.Controls(ItemNumber), RadioButton)
                                If rb IsNot Nothing Then
                                    bparam = rb.Checked
                                    BoolParamValue = bparam
                                End If
                            Catch ex As Exception

                            End Try
                        ElseIf (m_rowLayout.Controls(ItemNumber).GetType() Is GetType(ComboBox)) Then
                            Try
                                Dim cb As ComboBox = TryCast(m_rowLayout.Controls(ItemNumber), ComboBox)
                                ' With no selection (-1), iparam and IntParamValue are left
                                ' unchanged.
                                If (cb.SelectedIndex <> -1) Then

                                    iparam = cb.SelectedIndex               '20100920 added. 
                                    IntParamValue = iparam

                                End If
                            Catch ex As Exception

                            End Try

                        End If
                    Next
                End If

                ' While saving, the input is only collected and the task is not performed.
                If m_isSaving = False Then
                    m_wfTask.Perform(g_ProgramMode, strParam, iparam, iparam2, bparam)
                End If
            Else
                If m_isSaving = False Then
                    ' Hotkey tasks and workflow tasks without parameters run with the program mode
                    ' alone.
                    m_Task.Perform(g_ProgramMode)
                End If
            End If
        End If

        ' Join waits for the progress loop, which runs for at least 500 ms from its start, so the
        ' bar stays visible that long even for an instant task. The loop's BeginInvoke calls do
        ' not wait for the UI thread, so blocking here does not stall the loop.
        m_ProgressThreadAlive = False
        m_ProgressThread.Join()
        ' Cleared so the next DoTask starts a fresh thread.
        m_ProgressThread = Nothing

        m_Progress.Visible = False
    End Sub

    Public Sub Write(ByVal xmlwriter As XmlWriter)
        xmlwriter.WriteStartElement("Task")
        xmlwriter.WriteAttributeString("TaskName", Nothing, m_Task.ToString)

        'save settings for next time
        m_wfTask = TryCast(m_Task, WorkflowTask)
        If (m_wfTask IsNot Nothing) Then

            'execute the WF during recording to obtain latest user input
            m_isSaving = True
            ' DoTask with m_isSaving set copies the current control values into the *ParamValue
            ' properties without performing the task; it still shows the progress bar for its
            ' minimum time.
            DoTask()
            m_isSaving = False

            'write paramterized settings (if available)
            If m_wfTask.HasParameters Then
                ' WriteUserInputToFile writes attributes only, so it must run before
                ' WriteEndElement and before any child content of the Task element.
                WriteUserInputToFile(m_wfTask, xmlwriter)
            End If
        End If

        xmlwriter.WriteEndElement()
    End Sub

    Private Sub WriteUserInputToFile(ByVal wfTask As WorkflowTask, ByVal xmlWriter As XmlWriter)
        Try

            ' The delegate type picks which properties are written: each branch writes InputValue
            ' and InputType, and the two-parameter delegates also write InputValue2 and
            ' InputType2.
            Dim paramType As Type = wfTask.GetDelegateType()

            If paramType Is GetType(WorkflowTask.ParameterizedActionStringInteger) Then
                xmlWriter.WriteAttributeString("InputValue", Nothing, Me.StringParamValue)
                xmlWriter.WriteAttributeString("InputType", Nothing, "String")
                xmlWriter.WriteAttributeString("InputValue2", Nothing, Me.IntParamValue.ToString)
                xmlWriter.WriteAttributeString("InputType2", Nothing, "Integer")
            ElseIf paramType Is GetType(WorkflowTask.ParameterizedActionStringBoolean) Then

                xmlWriter.WriteAttributeString("InputValue", Nothing, Me.StringParamValue)
                xmlWriter.WriteAttributeString("InputType", Nothing, "String")
                ' Boolean.ToString writes True or False.
                xmlWriter.WriteAttributeString("InputValue2", Nothing, Me.BoolParamValue.ToString)
                xmlWriter.WriteAttributeString("InputType2", Nothing, "Boolean")

            ElseIf paramType Is GetType(WorkflowTask.ParameterizedActionIntegerInteger) Then

                xmlWriter.WriteAttributeString("InputValue", Nothing, Me.IntParamValue.ToString)
                xmlWriter.WriteAttributeString("InputType", Nothing, "Integer")
                xmlWriter.WriteAttributeString("InputValue2", Nothing, Me.IntParam2Value.ToString)
                ' The second integer is tagged Integer2, unlike the Integer tag used for first
                ' values.
                xmlWriter.WriteAttributeString("InputType2", Nothing, "Integer2")

            ElseIf paramType Is GetType(WorkflowTask.ParameterizedActionString) Then

                xmlWriter.WriteAttributeString("InputValue", Nothing, Me.StringParamValue)
                xmlWriter.WriteAttributeString("InputType", Nothing, "String")

            ElseIf paramType Is GetType(WorkflowTask.ParameterizedActionInteger) Then

                xmlWriter.WriteAttributeString("InputValue", Nothing, Me.IntParamValue.ToString)
                xmlWriter.WriteAttributeString("InputType", Nothing, "Integer")

            ElseIf paramType Is GetType(WorkflowTask.ParameterizedActionBoolean) Then

                xmlWriter.WriteAttributeString("InputValue", Nothing, Me.BoolParamValue.ToString)
                xmlWriter.WriteAttributeString("InputType", Nothing, "Boolean")

            ElseIf paramType Is GetType(WorkflowTask.ParameterizedActionNone) Then ' Does nothing

                ' A task without parameters gets InputType only, with no InputValue.
                xmlWriter.WriteAttributeString("InputType", Nothing, "")

            End If

            ' Marks that the task uses an item collection with the fixed text ItemCollection; the
            ' list itself is not written.
            If (wfTask.ItemCollection IsNot Nothing) Then
                xmlWriter.WriteAttributeString("ItemCollection", Nothing, "ItemCollection")
            End If

        Catch ex As ArgumentNullException
            ' Only ArgumentNullException is caught and printed to the console; any other exception
            ' reaches the caller of Write.
            Console.Write(ex.ToString)

        End Try
    End Sub

    Private Sub m_btnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_btnUp.Click
        RaiseEvent MoveUp(Me)
    End Sub

    Private Sub m_btnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_btnDown.Click
        RaiseEvent MoveDown(Me)
    End Sub

    Private Sub m_btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_btnDelete.Click
        RaiseEvent Delete(Me)
    End Sub

    Private Sub ProgressThreadFunc()
        Dim starttime As DateTime = DateTime.Now

        ' Keeps looping while DoTask is still running or until 500 ms have passed, whichever is
        ' longer.
        While m_ProgressThreadAlive OrElse DateTime.Now.Subtract(starttime).TotalMilliseconds <= 500
            Me.BeginInvoke(New MethodInvoker(Sub()
                                                 ' Posted to the UI thread, which owns the bar; Mod
                                                 ' 101 wraps the value past 100 back to 0, e.g. 100 +
                                                 ' 1 = 101 gives 0.
                                                 m_Progress.Value = (m_Progress.Value + 1) Mod 101
                                             End Sub))
            Sleep(5)
        End While
    End Sub

    Private Sub m_lblName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_lblName.Click, _
            TableLayoutPanel1.Click
        ' A click on the name or on the panel asks the owner to expand this item.
        RaiseEvent Expand(Me)
    End Sub

    ''' <summary>
    ''' Here we add the Paramater to the Workflow Item if HasParameter is true
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub AddParameterInputRows()
        ' Exact type test, so subclasses of WorkflowTask get no input rows.
        If (m_wfTask IsNot Nothing AndAlso m_wfTask.GetType() Is GetType(WorkflowTask)) Then

            Dim iParamCount As Integer = m_wfTask.Paramater.Count        'set to 2 for most functions. Restricts to only tasks in WorkflowTask.vb
            Dim bHasItemCollection As Boolean = (m_wfTask.ItemCollection IsNot Nothing) 'if it has a ItemCollection, do not track IntParam2Value.
            ' One new row in TableLayoutPanel1 will hold the whole m_rowLayout grid, which is
            ' placed there at the end.
            TableLayoutPanel1.RowCount += 1
            m_rowLayout.ColumnCount = 2
            m_rowLayout.RowCount = iParamCount
            m_rowLayout.Width = TableLayoutPanel1.Width
            ' CInt rounds the halved height; for a panel 60 high the grid starts at 30.
            m_rowLayout.Height = CInt(TableLayoutPanel1.Height / 2)

            If m_wfTask.Paramater.Count > 0 Then

                For RowNumber As Integer = 0 To iParamCount - 1                              'start at 0 to assign value 0 to paramter 1. (in selected task in workspace list)
                    ' The height doubles for each further row, so with three parameters and a
                    ' starting height of 30 it goes 30, 60, 120.
                    If RowNumber > 0 Then m_rowLayout.Height += m_rowLayout.Height 'Add 1 row for paramter 2+

                    'Convert the type name on the wfTask string to a real type
                    Dim paramType As Type = Type.GetType(m_wfTask.Paramater(RowNumber).ParamType(), True, True)

                    'Create a control depending on the type
                    If (paramType Is GetType(Boolean)) Then

                        ' Type.GetType above throws if the type name cannot be resolved and
                        ' ignores case. Boolean rows get a named button in column 0 and a Disabled
                        ' button in column 1, checked opposite ways from BoolParamValue; radio
                        ' buttons in one container exclude each other.
                        Dim rb1 As New RadioButton() With {
                                .Text = m_wfTask.Paramater(RowNumber).GetName(),
                                .Checked = Me.BoolParamValue
                            }
                        m_rowLayout.Controls.Add(rb1, 0, RowNumber)
                        Dim rb2 As New RadioButton() With {
                                .Text = My.Resources.strDisabled,
                                .Checked = (Not Me.BoolParamValue)
                            }
                        m_rowLayout.Controls.Add(rb2, 1, RowNumber)

                    Else
                        'no boolean found.  create a combobox instead or a textbox.
                        'create a drop-down combobox for paramters which calls an item collection.  Otherwise, allow user input
                        If m_wfTask.ItemCollection IsNot Nothing AndAlso RowNumber = 0 Then

                            ' Only row 0 gets the combo box when ItemCollection exists; DoTask
                            ' stores its SelectedIndex as the first integer.
                            Dim cb As New ComboBox()
                            'Add
                            For Each Item As String In m_wfTask.ItemCollection
                                ' Empty entries are skipped, so the combo's indices count only the
                                ' non-empty items.
                                If Not String.IsNullOrEmpty(Item) Then
                                    cb.Items.Add(Item)
                                End If
                            Next
                            ' The saved index is applied only when it falls inside the list;
                            ' otherwise nothing is selected.
                            If cb.Items.Count > 0 AndAlso IntParamValue < cb.Items.Count Then
                                cb.SelectedIndex = IntParamValue    '20121024 select the last saved user input
                            End If
                            ' DropDownList blocks free text, so SelectedIndex is the only value
                            ' DoTask reads from the combo.
                            cb.DropDownStyle = ComboBoxStyle.DropDownList
                            m_rowLayout.Controls.Add(cb, 1, RowNumber)
                        Else
                            ' When the loaded string is empty, the text box shows a saved integer
                            ' instead, e.g. a loaded first integer of 7 with no string and no item
                            ' collection shows 7.
                            If m_isLoading Then
                                If (String.IsNullOrEmpty(Me.StringParamValue)) Then
                                    If (bHasItemCollection) Then
                                        Me.StringParamValue = Me.IntParam2Value.ToString()
                                    Else
                                        Me.StringParamValue = Me.IntParamValue.ToString()
                                    End If
                                End If
                            End If

                            Dim tb As New TextBox() With {
                                .TextAlign = HorizontalAlignment.Center,
                                .Text = Me.StringParamValue
                            }
                            m_rowLayout.Controls.Add(tb, 1, RowNumber)
                        End If

                        'default action, label the textbox.
                        Dim l As New Label() With {
                                .Text = m_wfTask.Paramater(RowNumber).GetName(),
                                .TextAlign = ContentAlignment.MiddleLeft
                            }
                        ' The label is added after the input so the input keeps the even index
                        ' that DoTask steps through.
                        m_rowLayout.Controls.Add(l, 0, RowNumber)

                    End If
                Next
            End If


            'now add the row to the table layout panel
            TableLayoutPanel1.SetColumnSpan(m_rowLayout, TableLayoutPanel1.ColumnCount - 1)
            ' The grid spans every column but the first, in the row added above.
            TableLayoutPanel1.Controls.Add(m_rowLayout, 1, TableLayoutPanel1.RowCount - 1)
        End If

    End Sub

End Class
