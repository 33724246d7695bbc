Imports System.Text
Imports System.Configuration
Imports System.IO
Imports System.Data.SqlClient

Public Class STTMException
    Inherits ApplicationException

#Region " Structures "

    'An object of this type holds information that will be
    'implicitly inserted on certain properites. You may
    'call the Push( ) method yourself to build this structure.
    Private m_STTMCallStack As New CustomCallStack

#End Region

#Region " Constructors "

    Public Sub New(ByVal Message As String, ByVal SourceClassName As String, ByVal SourceMethodName As String, ByVal InnerException As Exception, ByVal ParamArray AdditionalLogInfo() As String)

        MyBase.New(If(Message.Length = 0, InnerException.Message, Message), InnerException)

        SetFormatInfo()

        m_Type = ExceptionKind.Exception

        m_STTMCallStack = New CustomCallStack
        m_STTMCallStack.Push(SourceClassName, SourceMethodName, AdditionalLogInfo)

    End Sub

    Public Sub New(ByVal Message As String, ByVal SourceClassName As String, ByVal SourceMethodName As String, ByVal InnerException As Exception, ByVal ErrID As Guid, ByVal WriteToLogFile As Boolean, ByVal WriteToEventLog As Boolean, ByVal ParamArray AdditionalLogInfo() As String)
        MyBase.New(If(Message.Length = 0, InnerException.Message, Message), InnerException)

        SetFormatInfo()
        m_Type = ExceptionKind.Exception

        m_STTMCallStack = New CustomCallStack
        m_STTMCallStack.Push(SourceClassName, SourceMethodName, AdditionalLogInfo)

        If WriteToLogFile Or WriteToEventLog Then
            Log(ErrID, WriteToLogFile, WriteToEventLog)
        End If


    End Sub


    ''' <summary>
    ''' Create STTMException by providing a SQL-Server Exception
    ''' </summary>
    ''' <param name="Message">The message callers sent when the exception occured</param>
    ''' <param name="SourceClassName">Name of the class where exception occured</param>
    ''' <param name="SourceMethodName">Name of the method where exception occured</param>
    ''' <param name="InnerException">The SqlException that is the cause of this exception</param>
    Public Sub New(ByVal Message As String, ByVal SourceClassName As String, ByVal SourceMethodName As String, ByVal InnerException As System.Data.SqlClient.SqlException)

        MyBase.New(IIf(Message.Length = 0, InnerException.Message, Message), InnerException)

        SetFormatInfo()

        m_Type = ExceptionKind.SqlException
        m_StoredProcedure = InnerException.Procedure
        m_SQLErrorNumber = InnerException.Number

        m_STTMCallStack = New CustomCallStack
        m_STTMCallStack.Push(SourceClassName, SourceMethodName)

    End Sub

    Public Sub New(ByVal Message As String, ByVal SourceClassName As String, ByVal SourceMethodname As String)
        MyBase.New(Message)

        SetFormatInfo()

        m_Type = ExceptionKind.CustomException

        m_STTMCallStack = New CustomCallStack
        CallStack.Push(SourceClassName, SourceMethodname)

    End Sub


#End Region

#Region " Public Methods "

    ''' <summary>
    ''' Log this exception's information to a file and to windows event viewer
    ''' </summary>
    ''' <returns>String containing all the log info and custom call stack</returns>
    Public Function Log(ByVal ErrID As Guid, ByVal WriteToLogFile As Boolean, ByVal WriteToEventLog As Boolean) As String

        Dim intIndex As Integer
        Dim strConvertedLogInfo As String
        Dim strLogInfo As New StringBuilder

        strLogInfo.Append(CStr(mStartDateTime) & " - " & m_Type.ToString & " occurred.")
        strLogInfo.Append(m_VbNewLine)
        strLogInfo.Append("Error ID:" & ErrID.ToString)
        If m_Type = ExceptionKind.SqlException Then
            strLogInfo.Append(m_VbNewLine)
            strLogInfo.Append(", SQL Error #: " & Me.SqlErrorNumber)
            strLogInfo.Append(m_vbNarrowNewLine)
            strLogInfo.Append("Stored Procedure: " & Me.StoredProcedure)
        End If
        strLogInfo.Append(m_vbNarrowNewLine)
        strLogInfo.Append("Description: " & Me.Message)

        If Not (Me.InnerException Is Nothing) Then
            strLogInfo.Append(m_vbNarrowNewLine)
            strLogInfo.Append("InnerException: " & Me.InnerException.ToString)
        End If

        For intIndex = CallStack.Count - 1 To 0 Step -1

            strLogInfo.Append(m_VbNewLine)
            strLogInfo.Append(Me.CallStack.Frames(intIndex).SourceClass & "." & Me.CallStack.Frames(intIndex).SourceMethod)

            If Me.CallStack.Frames(intIndex).AdditionalLogInfo <> vbNullString Then

                strLogInfo.Append(m_vbNarrowNewLine & "   " & Me.CallStack.Frames(intIndex).AdditionalLogInfo)

            End If

        Next

        If Not (Me.InnerException Is Nothing) Then
            strLogInfo.Append(m_vbNarrowNewLine & Me.InnerException.Message)
            strLogInfo.Append(m_vbNarrowNewLine & Me.InnerException.StackTrace)
        End If


        strConvertedLogInfo = strLogInfo.ToString


        If WriteToLogFile Then
            Try
                Dim strLogFilePath As String = System.Configuration.ConfigurationSettings.AppSettings.Get("ExceptionLogPath")

                If strLogFilePath = "" Then
                    strLogFilePath = "C:"
                Else
                    If Not Directory.Exists(strLogFilePath) Then Directory.CreateDirectory(strLogFilePath)
                End If

                Dim strFilePath As String = strLogFilePath & "\CALLANEXServerException-" & Now.ToString(mstrDateFormat) & ".log"

                Dim sw As TextWriter = File.AppendText(strFilePath)
                With sw

                    .WriteLine("")
                    .WriteLine(strConvertedLogInfo)
                    .Close()

                End With
            Catch OtherEx As Exception
                strLogInfo.Append(m_vbNarrowNewLine & m_vbNarrowNewLine & "Could not write log to file")
                strLogInfo.Append(m_vbNarrowNewLine & OtherEx.Message)
                strLogInfo.Append(m_vbNarrowNewLine & OtherEx.StackTrace)
                strLogInfo.Replace(ErrID.ToString, ErrID.ToString() & " Failed to create a log entry")
                strLogInfo.Insert(0, m_VbNewLine & "Warning!!  This message was not logged. Failed to create a log entry." & m_VbNewLine)
                strConvertedLogInfo = strLogInfo.ToString
                mblnLogFailed = True
            End Try
        End If

        If WriteToEventLog Then
            'log to event log
            Try

                Dim strLogInfoConverted As String
                strLogInfoConverted = strConvertedLogInfo.Replace(m_vbNarrowNewLine, vbLf)
                strLogInfoConverted = strLogInfoConverted.Replace(m_VbNewLine, vbLf)
                EventLog.WriteEntry("Exception", strLogInfoConverted, EventLogEntryType.Error)

            Catch OtherEx As Exception
                'set flag to indicate that event log failed
                'note that we still return the message text
                'in the string returned from this method
                strLogInfo.Append(m_vbNarrowNewLine & m_vbNarrowNewLine & "Could not write event log")
                strLogInfo.Append(m_vbNarrowNewLine & OtherEx.Message)
                strLogInfo.Append(m_vbNarrowNewLine & OtherEx.StackTrace)
                strLogInfo.Replace(ErrID.ToString, ErrID.ToString() & " Failed to create an event log entry")
                strLogInfo.Insert(0, m_VbNewLine & "Warning!!  This message was not event logged. Failed to create an event log entry." & m_VbNewLine)
                strConvertedLogInfo = strLogInfo.ToString
                mblnEventLogFailed = True
            End Try
        End If

        Return strConvertedLogInfo

    End Function
    Public ReadOnly Property LogFailed() As Boolean
        Get
            Return mblnLogFailed
        End Get
    End Property

    Public ReadOnly Property EventLogFailed() As Boolean
        Get
            Return mblnEventLogFailed
        End Get
    End Property

    ''' <summary>
    ''' Call this overload when the exception is to be logged from an IIS/ASPX Page
    ''' Returns a string containing all the logged info, with new lines replaced by HTML br tags
    ''' </summary>
    Public Function LogWeb(ByVal ErrID As Guid, ByVal WriteToLogFile As Boolean, ByVal WriteToEventLog As Boolean) As String

        Dim strLogMessage As String = Log(ErrID, WriteToLogFile, WriteToEventLog)
        strLogMessage = strLogMessage.Replace(m_VbNewLine, m_NewLineDelimitedHTML)
        strLogMessage = strLogMessage.Replace(m_vbNarrowNewLine, m_NarrowNewLineDelimitedHTML)

        Return strLogMessage

    End Function

#End Region

#Region " Private Methods "

    Private Sub SetFormatInfo()

        'For nicer log file formatting, don't allow the user to provide these values
        m_NarrowNewLineDelimitedHTML = "<br>"
        m_NewLineDelimitedHTML = "<br>" & RepeatString("", 20)
    End Sub

    Private Function RepeatString(ByVal Text As String, ByVal Count As Integer) As String
        Dim intIndex As Integer
        Dim strResult As String = ""
        For intIndex = 1 To Count
            strResult &= Text
        Next
        Return strResult
    End Function

#End Region

#Region " Custom Objects "

    Public ReadOnly Property Type() As String
        Get
            Return [Enum].GetNames(GetType(ExceptionKind))(m_Type)
        End Get
    End Property

    Public Property CallStack() As CustomCallStack
        Get
            Return m_STTMCallStack
        End Get
        Set(ByVal Value As CustomCallStack)
            m_STTMCallStack = Value
        End Set
    End Property


    ''' <summary>
    ''' If a SQL Exception is raised, the name of the stored procedure where it was held
    ''' </summary>
    Public ReadOnly Property StoredProcedure() As String
        Get
            Return m_StoredProcedure
        End Get
    End Property

    ''' <summary>
    ''' If a SQL Exception is raised, this is the SqlException.Number (Error Number raised by MSSQLServer)
    ''' </summary>
    Public ReadOnly Property SqlErrorNumber() As Integer
        Get
            Return m_SQLErrorNumber
        End Get
    End Property

#End Region

#Region " Private Fields "
    'Define variables for the informational properties; None of these should have a Set() method if possible
    Private mStartDateTime As DateTime = Now
    Private mstrDateFormat As String = "yyyy-MM-dd"
    Private m_vbNarrowNewLine As String = vbNewLine
    Private m_VbNewLine As String = vbNewLine
    Private m_NarrowNewLineDelimitedHTML As String = ""
    Private m_NewLineDelimitedHTML As String = ""

    Private m_StoredProcedure As String = ""
    Private m_SQLErrorNumber As Integer = 0
    Private mblnLogFailed As Boolean = False
    Private mblnEventLogFailed As Boolean = False
    Private m_Type As ExceptionKind

#End Region

#Region " Custom Enums "
    Private Enum ExceptionKind
        <Info("Custom Exception")> CustomException = 0
        <Info("Sql Exception")> SqlException = 1
        <Info("Exception")> Exception = 2
    End Enum
#End Region

End Class
