''' <summary>
''' Keeps an ordered list of frames, each holding a class name, a method name and any number of
''' detail strings. Push appends a new frame at the end, so index 0 is the first frame pushed, and
''' Frames reads a frame back by position.
''' </summary>
Public Class CustomCallStack
    Private CallStack As New ArrayList
    Public ReadOnly Property Count() As Integer
        Get
            Return CallStack.Count
        End Get
    End Property
    ''' <summary>
    ''' Index must lie between 0 and Count - 1; any other value makes the ArrayList throw.
    ''' </summary>
    Public Function Frames(ByVal Index As Int16) As CustomCallStackFrame
        Return CType(CallStack(Index), CustomCallStackFrame)
    End Function
    Public Sub New()

    End Sub
    Public Sub Push(ByVal SourceClass As String, ByVal SourceMethod As String, ByVal ParamArray Details() As String)
        CallStack.Add(New CustomCallStackFrame(SourceClass, SourceMethod, Details))
    End Sub

End Class
Public Class CustomCallStackFrame
    Public Sub New(ByVal SourceClass As String, ByVal SourceMethod As String, ByVal ParamArray AdditionalLogInfo() As String)
        Me.pSourceClass = SourceClass
        Me.pSourceMethod = SourceMethod
        Me.pAdditionalLogInfo = AdditionalLogInfo
    End Sub
    Public ReadOnly Property SourceMethod() As String
        Get
            Return Me.pSourceMethod
        End Get
    End Property
    Public ReadOnly Property SourceClass() As String
        Get
            Return Me.pSourceClass
        End Get
    End Property
    Public ReadOnly Property AdditionalLogInfo() As String
        Get
            ' Joins the details with a line break plus three spaces, so details "a" and "b" give
            ' "a", a new line, then "   b"; with no details the result is empty.
            Return Join(Me.pAdditionalLogInfo, vbCrLf & "   ")
        End Get
    End Property
    Private pSourceClass As String
    Private pSourceMethod As String
    Private pAdditionalLogInfo() As String
End Class
