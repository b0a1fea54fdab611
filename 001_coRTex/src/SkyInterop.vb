''' <summary>
''' Runs text commands of the form Name(arg1, arg2) that native code sends in, using reflection
''' against two shared objects. GetSkyCommandFuncPtr hands out a pointer to ExecuteSkyCommand. That
''' method splits the text into a name and argument strings. ExecuteCommand then finds a public
''' method of that name on Sky.swCortex, or else on Sky.SkyHelper, converts each string to its
''' parameter type and invokes the method. Any exception on this path is caught in ExecuteSkyCommand
''' and turned into a False result with a message.
''' </summary>
Class SkyInterop

    ''' <summary>
    ''' Cdecl fixes the calling convention that native callers must use through the pointer.
    ''' </summary>
    <System.Runtime.InteropServices.UnmanagedFunctionPointer(System.Runtime.InteropServices.CallingConvention.Cdecl)>
    Public Delegate Function SkyCommandDelegate(ByVal strCommand As String, ByRef ReturnValue As Object) As Boolean
    ''' <summary>
    ''' Both objects are created once and shared, so every command runs on the same two objects and
    ''' any state they hold carries over between commands.
    ''' </summary>
    Private Shared m_Sky As New Sky.swCortex
    Private Shared m_SkyHelper As New Sky.SkyHelper

    ''' <summary>
    ''' Keeping the delegate in a shared field stops it from being garbage-collected while native
    ''' code still holds the pointer made from it.
    ''' </summary>
    Private Shared m_SkyCommandDelegate As SkyCommandDelegate = Nothing
    Private Shared m_SkyCommandFuncPtr As IntPtr = Nothing

    Private Shared Sub InitExecuteSkyCommand()
        ' The delegate and pointer are created only on the first call, and later calls return the
        ' same pointer.
        If m_SkyCommandDelegate Is Nothing Then
            m_SkyCommandDelegate = AddressOf ExecuteSkyCommand
            m_SkyCommandFuncPtr = System.Runtime.InteropServices.Marshal.GetFunctionPointerForDelegate(m_SkyCommandDelegate)
        End If
    End Sub

    Public Shared Function GetSkyCommandFuncPtr() As IntPtr
        InitExecuteSkyCommand()
        Return m_SkyCommandFuncPtr
    End Function

    ''' <summary>
    ''' Returns True with the invoked method's return value in ReturnValue, or False with an error
    ''' text there when parsing, lookup, conversion or the call itself fails.
    ''' </summary>
    Public Shared Function ExecuteSkyCommand(ByVal CommandString As String, ByRef ReturnValue As Object) As Boolean

        Try
            Dim Command As String = Nothing
            Dim Args As String = Nothing
            DecomposeCommand(CommandString, Command, Args)

            Dim ArgList As New List(Of String)
            DecomposeArgs(Args, ArgList)

            ReturnValue = ExecuteCommand(Command, ArgList)
        Catch ex As Exception
            SetStatusBarText("SkyInterop Error: " & ex.Message, True)
            ReturnValue = "Could not execute Sky command: " & ex.Message
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' The command must contain exactly one "(" and one ")" after it, so parentheses inside
    ''' arguments are rejected and any text after ")" is not used; "Foo( 1, 2 )" gives Command "Foo"
    ''' and Args "1, 2".
    ''' </summary>
    Private Shared Sub DecomposeCommand(ByVal CommandString As String, ByRef Command As String, ByRef Args As String)
        Dim Tokens As String() = CommandString.Split("(")
        If Not Tokens.Length = 2 Then
            Throw New Exception(CommandString & " has invalid syntax")
        End If

        Dim BreakDown As String() = Tokens(1).Split(")")
        If Not BreakDown.Length = 2 Then
            Throw New Exception(CommandString & " has invalid syntax")
        End If

        Command = Trim(Tokens(0))
        If StrLen(Command) = 0 Then
            Throw New Exception(CommandString & " has invalid syntax")
        End If

        Args = Trim(BreakDown(0))

    End Sub

    ''' <summary>
    ''' Splits on commas but rejoins a quoted argument: while a trimmed token opens with a double
    ''' quote and is not yet closed by a quote or quote-c, the next token is appended with its comma
    ''' restored. Example: 1, "a,b" splits into 1 / "a / b" and yields "1" and "a,b".
    ''' </summary>
    Private Shared Sub DecomposeArgs(ByVal ArgList As String, ByVal Args As List(Of String))
        If StrLen(ArgList) = 0 Then
            Return
        End If

        Dim Tokens As String() = ArgList.Split(",")
        Dim i As Integer = 0
        While i < Tokens.Length
            Dim arg = Tokens(i) : i += 1
            Dim trimmedArg = Trim(arg)
            ' A lone quote character counts as unclosed even though it both starts and ends with a
            ' quote, and running out of tokens before a closing quote throws.
            While trimmedArg.StartsWith(Chr(34)) AndAlso (trimmedArg.Length = 1 OrElse (Not trimmedArg.EndsWith(Chr(34)) AndAlso Not trimmedArg.EndsWith(Chr(34) & "c")))
                If i = Tokens.Length Then
                    Throw New Exception("The parameter list has a " & Chr(34) & " mistmatch")
                End If
                arg &= "," & Tokens(i)
                trimmedArg = Trim(arg)
                i += 1
            End While
            trimmedArg = Trim(arg)

            ' Only arguments wrapped in quotes lose them; other arguments, including quote-c ones,
            ' are added as written and untrimmed.
            If trimmedArg.StartsWith(Chr(34)) AndAlso trimmedArg.EndsWith(Chr(34)) Then
                arg = trimmedArg.Substring(1, trimmedArg.Length - 2)
            End If

            Args.Add(arg)
        End While
    End Sub

    Private Shared Function ExecuteCommand(ByVal Command As String, ByVal Args As List(Of String)) As Object

        Dim Executor As Object = Nothing

        Executor = m_Sky
        ' When both types have a method of this name, the swCortex one is used, and GetMethod
        ' matches the name case-sensitively.
        Dim Func As System.Reflection.MethodInfo = GetType(Sky.swCortex).GetMethod(Command)
        If Func Is Nothing Then
            Executor = m_SkyHelper
            Func = GetType(Sky.SkyHelper).GetMethod(Command)
            If Func Is Nothing Then
                Throw New Exception(Command & " is not a valid Sky command")
            End If
        End If

        Dim Params As System.Reflection.ParameterInfo() = Func.GetParameters()

        ' Optional parameters still have to be supplied, since the two counts must match exactly.
        If Not Params.Length = Args.Count Then
            Throw New Exception(Command & " takes " & CStr(Params.Length) & " parameters. " & CStr(Args.Count) & " were provided.")
        End If

        Dim ParsedArgs(Params.Length - 1) As Object
        For i As Integer = 0 To ParsedArgs.Length - 1
            Dim rawarg As String = Args(i)
            Dim parsedarg As Object = Nothing
            Dim paramType As Type = Params(i).ParameterType

            Try
                ' String and Object parameters take the raw text, numeric types and Boolean use
                ' Parse, and any other type is built through a constructor that takes the string.
                If paramType Is GetType(String) OrElse paramType Is GetType(Object) Then
                    parsedarg = Args(i)
                ElseIf paramType Is GetType(Int64) Then
                    parsedarg = Int64.Parse(rawarg)
                ElseIf paramType Is GetType(Int32) Then
                    parsedarg = Int32.Parse(rawarg)
                ElseIf paramType Is GetType(Int16) Then
                    parsedarg = Int16.Parse(rawarg)
                ElseIf paramType Is GetType(Byte) Then
                    parsedarg = Byte.Parse(rawarg)
                ElseIf paramType Is GetType(UInt64) Then
                    parsedarg = UInt64.Parse(rawarg)
                ElseIf paramType Is GetType(UInt32) Then
                    parsedarg = UInt32.Parse(rawarg)
                ElseIf paramType Is GetType(UInt16) Then
                    parsedarg = UInt16.Parse(rawarg)
                ElseIf paramType Is GetType(Byte) Then
                    parsedarg = Byte.Parse(rawarg)
                ElseIf paramType Is GetType(Single) Then
                    parsedarg = Single.Parse(rawarg)
                ElseIf paramType Is GetType(Double) Then
                    parsedarg = Double.Parse(rawarg)
                ElseIf paramType Is GetType(Boolean) Then
                    parsedarg = Boolean.Parse(rawarg)
                Else
                    parsedarg = Activator.CreateInstance(paramType, rawarg)
                End If
            Catch ex As Exception
                ' Conversion failures such as overflow or bad format are reported with the raw
                ' text and the target type.
                Throw New Exception("The paramater '" & rawarg & "' could not be converted to type '" & paramType.ToString())
            End Try
            ParsedArgs(i) = parsedarg

        Next

        Try
            Return Func.Invoke(Executor, ParsedArgs)

        Catch ex As Exception
            Throw New Exception("Failed to execute the command: " & ex.Message)
        End Try

    End Function

End Class
