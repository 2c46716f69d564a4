' Stand-in for the framework's business layer (TORTERIO.BLL): FM* data layers, insert/update helper, pick and lookup dialogs.
Imports System.Globalization
Imports TORTERIO.XMLStructure
Imports TORTERIO.BLL.Documents

Namespace TORTERIO.BLL

    Public Enum EnumMode
        Add
    End Enum

    Public Enum EnumRueckgabeNumericOrString
        Numeric
        [String]
    End Enum

    Public Class FMCommon
        Public Shared Function GetIndividuelleModulText(ds As TORTERIODataSource, modul As String) As Dictionary(Of String, String)
            Throw New NotImplementedException()
        End Function

        Public Shared Sub InsertLeerzeileToDatatable(dt As DataTable, valueColumn As String, displayColumn As String, text As String)
            Throw New NotImplementedException()
        End Sub

        Public Shared Function GetGroupIdsByUserID(ds As TORTERIODataSource, userId As Integer) As HashSet(Of Integer)
            Throw New NotImplementedException()
        End Function

        Public Shared Function GetFilterEinstellungen(ds As TORTERIODataSource, modul As String, bereich As String, userId As Integer) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Shared Sub InsertFilterEinstellungen(ds As TORTERIODataSource, modul As String, bereich As String, key As String, value As Object, userId As Integer)
            Throw New NotImplementedException()
        End Sub

        Public Shared Function GetMaxAutoIDFromTable(ds As TORTERIODataSource, table As String, column As String) As Integer
            Throw New NotImplementedException()
        End Function

        Public Shared Function GetDistinctWerteAusEinerSpalte(ds As TORTERIODataSource, column As String, table As String, filter As String) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Shared Function CheckZustaendigePersonIsPNR(ds As TORTERIODataSource, pnrList As String) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Shared Function GetEmailFromPNR(ds As TORTERIODataSource, pnrs As String, all As Boolean, separator As String) As String
            Throw New NotImplementedException()
        End Function

        Public Shared Function ToX14Date(value As Date) As String
            Throw New NotImplementedException()
        End Function

        Public Shared Function FromX14Date(value As String) As Date?
            Throw New NotImplementedException()
        End Function

        Public Shared Function IsSomething(value As Object) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Shared Sub AddTextboxColumnToDG(dg As DataGridView, name As String, header As String, field As String, maxLength As Integer, width As Integer,
                                               Optional mode As DataGridViewAutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None, Optional [readOnly] As Boolean = False,
                                               Optional visible As Boolean = True, Optional format As String = "",
                                               Optional alignment As DataGridViewContentAlignment = DataGridViewContentAlignment.NotSet, Optional valueType As Type = Nothing)
            Throw New NotImplementedException()
        End Sub

        Public Shared Sub AddDatumColumnToDG(dg As DataGridView, name As String, header As String, field As String, width As Integer,
                                             Optional mode As DataGridViewAutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None, Optional [readOnly] As Boolean = False,
                                             Optional visible As Boolean = True, Optional format As String = "",
                                             Optional alignment As DataGridViewContentAlignment = DataGridViewContentAlignment.NotSet)
            Throw New NotImplementedException()
        End Sub

        Public Shared Sub AddCmbBoxColumnToDG(dg As DataGridView, name As String, header As String, field As String, width As Integer,
                                              dataSource As Object, displayMember As String, valueMember As String,
                                              Optional mode As DataGridViewAutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None, Optional [readOnly] As Boolean = False,
                                              Optional visible As Boolean = True, Optional format As String = "",
                                              Optional alignment As DataGridViewContentAlignment = DataGridViewContentAlignment.NotSet)
            Throw New NotImplementedException()
        End Sub

        Public Shared Sub AddCheckboxColumnToDG(dg As DataGridView, name As String, header As String, field As String, width As Integer,
                                                mode As DataGridViewAutoSizeColumnsMode, [readOnly] As Boolean, visible As Boolean, threeState As Boolean)
            Throw New NotImplementedException()
        End Sub

        Public Shared Sub AddDeleteColumnToDG(dg As DataGridView)
            Throw New NotImplementedException()
        End Sub

        Public Shared Sub AddImageColumnToDG(dg As DataGridView, name As String, image As Image, width As Integer, toolTip As String)
            Throw New NotImplementedException()
        End Sub
    End Class

    Public Class FMWPFLayer
        Public Shared Sub ApplyListenansicht(ds As TORTERIODataSource, modul As String, ansicht As String, userId As Integer, grid As DataGridView)
            Throw New NotImplementedException()
        End Sub

        Public Shared Sub SaveListenansicht(ds As TORTERIODataSource, modul As String, ansicht As String, userId As Integer, column As String, [property] As String, value As Object)
            Throw New NotImplementedException()
        End Sub
    End Class

    Public Class FMDocuments
        Public Shared Function GetAlleSchlagwortdefinitionen(ds As TORTERIODataSource, art As String) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Shared Function SelectDocument(ds As TORTERIODataSource, docId As Integer) As Document
            Throw New NotImplementedException()
        End Function

        Public Shared Function DeleteDocumentToVertrag(ds As TORTERIODataSource, vertragId As Integer, docId As String, category As Integer, word As Integer) As Boolean
            Throw New NotImplementedException()
        End Function
    End Class

    Public Class FMProzessDokumente
        Public Shared Function GetVertragUniverse(ds As TORTERIODataSource, ids As String) As DataSet
            Throw New NotImplementedException()
        End Function
    End Class

    Public Class FMFirmen
        Public Shared Function SelectFirma(ds As TORTERIODataSource, firmenId As Integer) As DataRow
            Throw New NotImplementedException()
        End Function
    End Class

    Public Class FMPerson
        Public Shared Function PNRs2Names(ds As TORTERIODataSource, pnrs As String, separator As String) As String
            Throw New NotImplementedException()
        End Function

        Public Shared Function GetPersonByPNR(ds As TORTERIODataSource, pnr As String) As DataTable
            Throw New NotImplementedException()
        End Function
    End Class

    Public Class FMKonto
        Public Shared Sub InsertKontodaten(ds As TORTERIODataSource, bereich As String, subBereich As String, elementName As String, unterscheidung As Integer, value As String)
            Throw New NotImplementedException()
        End Sub

        Public Shared Function SelectKontoByBereichSubbereichElementnameUnterscheidung(ds As TORTERIODataSource, bereich As String, subBereich As String, elementName As String, unterscheidung As Integer, formatted As Boolean) As String
            Throw New NotImplementedException()
        End Function
    End Class

    Public Class FMObjektLayer
        Public Shared Function GetObjektVerantwortlicheByKategorie(ds As TORTERIODataSource, kategorie As String, rkvid As String) As DataTable
            Throw New NotImplementedException()
        End Function
    End Class

    Public Class FMLiegenschaftsLayer
        Public Shared Function GetAlleLiegenschaften(ds As TORTERIODataSource, orderBy As String) As DataTable
            Throw New NotImplementedException()
        End Function
    End Class

    Public Class FMTerminLayer
        Public Shared Sub HandleTerminEvent(ds As TORTERIODataSource, termin As PM.Parameters.Termin, userId As Integer)
            Throw New NotImplementedException()
        End Sub
    End Class

    Public Class InsertUpateManager
        Friend ReadOnly DataSource As TORTERIODataSource
        Friend ReadOnly Table As String
        Friend ReadOnly DataParameters As New Dictionary(Of String, Object)
        Friend ReadOnly WhereParameters As New Dictionary(Of String, Object)

        Public Sub New(ds As TORTERIODataSource, table As String)
            DataSource = ds
            Me.Table = table
        End Sub

        Public Sub AddDataParameter(name As String, value As Object)
            DataParameters(name) = value
        End Sub

        Public Sub AddWhereParameter(name As String, value As Object)
            WhereParameters(name) = value
        End Sub

        Public Function PerformInsert() As Integer
            Throw New NotImplementedException()
        End Function

        Public Function PerformUpdate() As Integer
            Throw New NotImplementedException()
        End Function
    End Class

    Public Class UIDNameConverter
        Public Function Convert(value As Object, targetType As Type, parameter As Object, culture As CultureInfo) As Object
            Throw New NotImplementedException()
        End Function
    End Class

    Public Class dtSpalten
        Public Sub AddNeueSpalte(name As String, header As String, field As String, width As Integer, Optional mode As DataGridViewAutoSizeColumnMode = DataGridViewAutoSizeColumnMode.None)
            Throw New NotImplementedException()
        End Sub
    End Class

    Public Class FAuswahl
        Inherits Form
        Public Property Mehrfachauswahl As Boolean
        Public Property RueckgabeNumericOrString As EnumRueckgabeNumericOrString
        Public Property AuswahlID As Integer
        Public Property AuswahlString As String = ""

        Public Sub New(ds As TORTERIODataSource, title As String, icon As Bitmap, caption As String, sql As String, spalten As dtSpalten, keyColumn As String)
            Throw New NotImplementedException()
        End Sub

        Public Sub New(ds As TORTERIODataSource, title As String, icon As Bitmap, caption As String, data As DataTable, spalten As dtSpalten, keyColumn As String)
            Throw New NotImplementedException()
        End Sub
    End Class

    Public Class FLookup
        Inherits Form
        Public Sub New(ds As TORTERIODataSource, bereich As String, subBereich As String, displayName As String, userId As Integer, valueColumn As String)
            Throw New NotImplementedException()
        End Sub
    End Class

    Public Class ucFirmaAdd
        Inherits UserControl
        Public Property CancelButton As Button
        Public Sub New(ds As TORTERIODataSource, mode As EnumMode, firmenId As Integer)
            Throw New NotImplementedException()
        End Sub
    End Class

    Public Class ComboLookupValues
        Inherits ComboBox
        Public Property Bereich As String
        Public Property SubBereich As String
        Public Property DisplayName As String
        Public Property SelValue As String

        Public Sub LoadDaten(ds As TORTERIODataSource, withEmpty As Boolean)
            Throw New NotImplementedException()
        End Sub
    End Class

    Public Class TORTERIOHelpProvider
        Inherits HelpProvider
    End Class

End Namespace

Namespace TORTERIO.BLL.Common

    Public Class ObjectKeyProvider
        Public Shared Function GetFloorIds_FromROOMs_SQLIn() As String
            Throw New NotImplementedException()
        End Function

        Public Shared Function GetRKVIds_FromCurrentSel_SQLIn(flaechenArt As String) As String
            Throw New NotImplementedException()
        End Function
    End Class

End Namespace

Namespace TORTERIO.BLL.PM.Parameters

    Public Class Termin
        Friend ReadOnly EventId, Bereich, Modul, Art As String
        Friend ReadOnly Key As Integer
        Friend ReadOnly Param, Datum As String
        Public Property Email1 As String
        Public Property Email2 As String
        Public Property Beschreibung As String

        Public Sub New(eventId As String, bereich As String, modul As String, art As String, key As Integer, param As String, datum As String)
            Me.EventId = eventId : Me.Bereich = bereich : Me.Modul = modul : Me.Art = art
            Me.Key = key : Me.Param = param : Me.Datum = datum
        End Sub
    End Class

End Namespace

Namespace TORTERIO.BLL.Persons

    Public Enum RKVPartnerFunction
        SACHBEARBEITER = 1
    End Enum

    Public Class PersonSelector
        Public Enum FormContent
            Standard
            NoPersonGroup
        End Enum

        Public Enum FormInitialState
            Normal
            alleAnzeigen
        End Enum

        Public Enum ExternalActions
            Standard
            hideNotInDB_EMail
        End Enum

        Public Property PNRs As String
        Public Property Names As String

        Public Sub New(pnrs As String, partnerFunction As RKVPartnerFunction, ds As TORTERIODataSource, Optional content As FormContent = FormContent.Standard,
                       Optional initialState As FormInitialState = FormInitialState.Normal, Optional actions As ExternalActions = ExternalActions.Standard,
                       Optional owner As Object = Nothing)
            Throw New NotImplementedException()
        End Sub

        Public Function ShowSelector(owner As IWin32Window) As DialogResult
            Throw New NotImplementedException()
        End Function
    End Class

End Namespace
