''' <summary>
''' A call with no arguments and no result, handed to Control.Invoke to run on the UI thread.
''' </summary>
Delegate Sub MyDelegate()
