Imports System.Reflection

' The tests share the program's one search engine (StartupModule.SearchEngine) and its forms: one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Reaches the program's private members and starts its search engine over the data file beside the tests.
''' </summary>
Module TestHelpers

    ''' <summary>StartupModule is a Friend module: its SearchEngine and InsertSeparators are reached by reflection.</summary>
    ReadOnly StartupModuleType As Type = GetType(STTMSearchEngine).Assembly.GetType("STTM.StartupModule")

    ReadOnly DataFile As String = System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Infragistics.Win.UltraWinData.v6.3.dll")

    Function Engine() As STTMSearchEngine
        Dim f As FieldInfo = StartupModuleType.GetField("SearchEngine")
        If f.GetValue(Nothing) Is Nothing Then
            ' The engine would open the data file beside the test host (Application.StartupPath): give it the one beside the tests.
            Dim e As New STTMSearchEngine
            GetType(STTMSearchEngine).GetField("mcnSTTM", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(e, New DataProvider("Data Source=" & DataFile))
            f.SetValue(Nothing, e)
        End If
        Return CType(f.GetValue(Nothing), STTMSearchEngine)
    End Function

    Function InsertSeparators(ByVal Gurmukhi As String, ByVal Bisrams As String) As String
        Return CStr(StartupModuleType.GetMethod("InsertSeparators").Invoke(Nothing, New Object() {Gurmukhi, Bisrams}))
    End Function

    Function CallPrivate(ByVal Target As Object, ByVal Name As String, ByVal ParamArray Args() As Object) As Object
        Dim Types As Type() = Array.ConvertAll(Args, Function(a) a.GetType())
        Dim m As MethodInfo = Target.GetType().GetMethod(Name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public, Nothing, Types, Nothing)
        Try
            Return m.Invoke(Target, Args)
        Catch e As TargetInvocationException
            Throw e.InnerException
        End Try
    End Function

    Function Field(ByVal Target As Object, ByVal Name As String) As Object
        Dim t As Type = Target.GetType()
        Do
            Dim f As FieldInfo = t.GetField(Name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
            If Not f Is Nothing Then Return f.GetValue(Target)
            Dim p As PropertyInfo = t.GetProperty(Name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
            If Not p Is Nothing Then Return p.GetValue(Target, Nothing)
            t = t.BaseType
        Loop
    End Function

    ''' <summary>The IDs of the lines, in order.</summary>
    Function IDs(ByVal ds As DataSet) As String
        Dim l As New List(Of String)
        For Each r As DataRow In ds.Tables(0).Rows
            l.Add(CStr(r("ID")))
        Next
        Return String.Join(",", l)
    End Function

End Module
