' Stand-in for the maker's GLDSYS district masterfile record (not the real one): the fields that
' GalveFen reads. The stand-in XDS service holds no records, so each one starts empty.
Imports TELTANORSystem.TELTANORNetBase

Namespace TELTANORSystem.Databases.GLDSYS

    Public Class DISTRICT
        Implements IMasterfileRetriever

        Public No As String
        Public YrNo As String
        Public AcctTitle As String = ""
        Public AcctclassLen As Integer
        Public AcNoFields As Integer
        Public AcFieldLen() As Integer = {}
        Public AcFieldDelim() As String = {}
        Public AcFieldType() As String = {}

        Public Sub New(ByVal pRecord As Object)
        End Sub
    End Class

End Namespace
