' Stand-in for the framework's document management (TORTERIO.BLL.Documents, TORTERIO.BLL.DRARALIO.FDoc).
Imports TORTERIO.XMLStructure
Imports TORTERIO.PlugInLib

Namespace TORTERIO.BLL.Documents

    Public Class Document
        Public Property Name As String
        Public Property Bezeichnung As String
        Public Property Data As Byte()
        Public Property Ext As String
        Public Property KeyType As DocumentHelper.DocumentKeyType
        Public Property Key As String
        Public Property Sub_Key_Type As String
        Public Property Sub_Key_Value As String
        Public Property Category As Integer
        Public Property Word As Integer
        Public Property DataType As DocumentHelper.DocumentDataType
        Public Property BinaryFormat As DocumentHelper.DocumentBinaryFormat
        Public Property Schlagwoerter As String
        Public Property Schlagwoerter2 As String
    End Class

    Public Class DocumentHelper
        Public Enum DocumentKeyType
            PMDocNr
        End Enum

        Public Enum DocumentDataType
            PDF
        End Enum

        Public Enum DocumentBinaryFormat
            Provided
        End Enum

        Public Shared Property CreateSubFolders As Boolean

        Public Shared Function AddDocument(doc As Document, ds As TORTERIODataSource, pm As PlugInManager, userId As Integer) As Integer
            Throw New NotImplementedException()
        End Function

        Public Shared Sub RemoveDocument(ds As TORTERIODataSource, docId As Integer, pm As PlugInManager)
            Throw New NotImplementedException()
        End Sub

        Public Shared Sub OpenDocument(docId As Integer, ds As TORTERIODataSource)
            Throw New NotImplementedException()
        End Sub

        Public Shared Sub SaveDocument(ds As TORTERIODataSource, docIds As List(Of Integer))
            Throw New NotImplementedException()
        End Sub
    End Class

    Public Class FDocAdd
        Inherits Form
    End Class

    Public Class DocMain
        Inherits AbstractPlugInUC
    End Class

End Namespace

Namespace TORTERIO.BLL.DRARALIO

    Public Enum eDocAttachment
        Plan
    End Enum

    Public Class FDoc
        Inherits Form
        Public Property DocServerPath As String
        Public Property DocServerVerifyPath As String
        Public Property DocServerTimeOut As Integer
        Public Property DocServerUse As Boolean
        Public Property UseDatabaseForDocuments As Boolean
        Public Property AddSchlagwort As String
        Public Property ShowAddLink As Boolean
        Public Property ShowEntfernenColumn As Boolean

        Public Sub New(ds As TORTERIODataSource, pm As PlugInManager, category As Integer, word As Integer, key As String, allowWrite As Boolean, Optional path As String = "")
            Throw New NotImplementedException()
        End Sub
    End Class

End Namespace
