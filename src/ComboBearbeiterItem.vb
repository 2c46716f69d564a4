Imports System.ComponentModel

''' <summary>
''' One editor in the editor filter box: PNR, display ident and whether it is ticked.
''' </summary>
Public Class ComboBearbeiterItem
    Implements INotifyPropertyChanged

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    Public Property Bearbeiter As String
    Public Property Ident As String

    Private m_IsSelected As Boolean
    Public Property IsSelected As Boolean
        Get
            Return m_IsSelected
        End Get
        Set(value As Boolean)
            If m_IsSelected <> value Then
                m_IsSelected = value
                RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("IsSelected"))
            End If
        End Set
    End Property
End Class
