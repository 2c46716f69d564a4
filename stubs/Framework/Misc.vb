' Stand-in for the framework's services: logging, settings (PropertyService: the environment variable named by the key,
' else the given default), session values, process events, data visualizer.
Imports TORTERIO.XMLStructure

Namespace TORTERIO

    Public Class LogHandler
        Public Shared Sub ShowError(source As Type, message As String, Optional ex As Exception = Nothing)
            LogError(source, message, ex)
            MessageBox.Show(message, "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Sub

        Public Shared Sub LogError(source As Type, message As String, ex As Exception)
            Console.Error.WriteLine(source?.FullName & ": " & message & If(ex Is Nothing, "", Environment.NewLine & ex.ToString()))
        End Sub
    End Class

    Public Class PropertyService
        Public Shared Function [Get](Of T)(key As String, defaultValue As T) As T
            Dim v = Environment.GetEnvironmentVariable(key)
            If v Is Nothing Then Return defaultValue
            Return CType(Convert.ChangeType(v, GetType(T), Globalization.CultureInfo.InvariantCulture), T)
        End Function
    End Class

    Public Class SessionValueChangedEventArgs
        Inherits EventArgs
        Public Property Key As String
        Public Property NewValue As Object
        Public Sub New(key As String, newValue As Object)
            Me.Key = key
            Me.NewValue = newValue
        End Sub
    End Class

    Public Class SessionService
        Public Shared Event SessionValueChanged As EventHandler(Of SessionValueChangedEventArgs)

        ''' <summary>Sets a session value: tells every subscriber; one that is a disposed control (a closed plug-in) is dropped.</summary>
        Public Shared Sub SetValue(key As String, value As Object)
            For Each h As EventHandler(Of SessionValueChangedEventArgs) In If(SessionValueChangedEvent?.GetInvocationList(), {})
                If TypeOf h.Target Is Control AndAlso CType(h.Target, Control).IsDisposed Then
                    RemoveHandler SessionValueChanged, h
                Else
                    h(Nothing, New SessionValueChangedEventArgs(key, value))
                End If
            Next
        End Sub
    End Class

    Public Class DataVisualizer
        Public Class SerializeableDataVisualizer
        End Class
    End Class

End Namespace

Namespace TORTERIO.PM.Runtime.ClientInterface

    ''' <summary>Process runtime client: scheduled events kept in T_PM_EVENTS (stubs/sql/40_pmruntime.sql); an aborted event is kept with its abort time.</summary>
    Public Class PMClient
        ''' <summary>The id of the open (not aborted) event, or Nothing.</summary>
        Public Shared Function GetEventId(ds As TORTERIODataSource, modul As String, art As String, key As String) As Object
            Dim dt = ds.RunQuery("select max(event_id) from T_PM_EVENTS where modul=@modul and art=@art and event_key=@key and aborted is null", Params(modul, art, key))
            Return If(IsDBNull(dt.Rows(0)(0)), Nothing, dt.Rows(0)(0))
        End Function

        Public Shared Function GetEventParam(Of T)(ds As TORTERIODataSource, eventId As Object) As T
            Dim dt = ds.RunQuery("select param from T_PM_EVENTS where event_id=@id", New Dictionary(Of String, Object) From {{"id", eventId}})
            If dt.Rows.Count = 0 Then Throw New ArgumentException("Event " & CStr(eventId) & " existiert nicht.")
            Return CTypeDynamic(Of T)(If(IsDBNull(dt.Rows(0)(0)), Nothing, dt.Rows(0)(0)))
        End Function

        Public Shared Sub CreateEventAbortExsisting(ds As TORTERIODataSource, modul As String, art As String, key As String, param As String, userId As Integer)
            AbortEvent(ds, modul, art, key)
            Dim p = Params(modul, art, key)
            p("param") = param
            p("user") = userId
            ds.ExcecuteNonQuery("insert into T_PM_EVENTS (modul, art, event_key, param, user_id) values (@modul, @art, @key, @param, @user)", p)
        End Sub

        Public Shared Sub AbortEvent(ds As TORTERIODataSource, modul As String, art As String, key As String)
            ds.ExcecuteNonQuery("update T_PM_EVENTS set aborted=now() where modul=@modul and art=@art and event_key=@key and aborted is null", Params(modul, art, key))
        End Sub

        Private Shared Function Params(modul As String, art As String, key As String) As Dictionary(Of String, Object)
            Return New Dictionary(Of String, Object) From {{"modul", modul}, {"art", art}, {"key", If(key, "")}}
        End Function
    End Class

End Namespace
