''' <summary>
''' None is 0, so a new or cleared value reads as None.
''' </summary>
Friend Enum eFocusState
  None = 0
  GrossFocus_Starting = 1
  GrossFocus_Measuring = 2
  FineFocus_Start = 3
  FineFocus_Focusing = 4
  FineFocus_FocusIsGood = 5
End Enum

''' <summary>
''' Handles come back as raw IntPtr values; this contract does not say who owns them or how long
''' they last.
''' </summary>
Friend Interface VariableEditingContext
  ''' <summary>
  ''' It will add a variable of the given type to this context. 
  ''' </summary>
  Function SetVariableForObject(type As DataTypes.DataVariableType) As IntPtr

  ''' <summary>
  ''' Retrieve the selected editing group for the context. A context can belong to different groups
  ''' such as cell or connection or some kind of data acquisition object, but only one 
  ''' group can be active.
  ''' </summary>
  Function GetSelectedObjectsDataVariableHandle() As IntPtr

  ''' <summary>
  ''' Retrieve the editor associated to this context.
  ''' </summary>
  Function GetVariableEditor() As DataVariableEditor

End Interface
