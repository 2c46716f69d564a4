' Stand-in for the framework's services: logging, settings, session values, process events, data visualizer.
Imports TORTERIO.XMLStructure

Namespace TORTERIO

    Public Class LogHandler
        Public Shared Sub ShowError(source As Type, message As String, Optional ex As Exception = Nothing)
            Throw New NotImplementedException()
        End Sub

        Public Shared Sub LogError(source As Type, message As String, ex As Exception)
            Throw New NotImplementedException()
        End Sub
    End Class

    Public Class PropertyService
        Public Shared Function [Get](Of T)(key As String, defaultValue As T) As T
            Throw New NotImplementedException()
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
    End Class

    Public Class DataVisualizer
        Public Class SerializeableDataVisualizer
        End Class
    End Class

End Namespace

Namespace TORTERIO.PM.Runtime.ClientInterface

    Public Class PMClient
        Public Shared Function GetEventId(ds As TORTERIODataSource, modul As String, art As String, key As String) As Object
            Throw New NotImplementedException()
        End Function

        Public Shared Function GetEventParam(Of T)(ds As TORTERIODataSource, eventId As Object) As T
            Throw New NotImplementedException()
        End Function

        Public Shared Sub CreateEventAbortExsisting(ds As TORTERIODataSource, modul As String, art As String, key As String, param As String, userId As Integer)
            Throw New NotImplementedException()
        End Sub

        Public Shared Sub AbortEvent(ds As TORTERIODataSource, modul As String, art As String, key As String)
            Throw New NotImplementedException()
        End Sub
    End Class

End Namespace
