Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>The documents of a reimbursement: their item codes and, per document, the flags of each stage.</summary>
    Public Class ReimbursmentdetlDto
        Public Property Reimbursmentslno As String
        Public Property itemcode As New List(Of String)
        Public Property rei_recvd As New List(Of String)
        Public Property rei_chked As New List(Of String)
        Public Property rei_ackd As New List(Of String)
        Public Property rei_returned As New List(Of String)
    End Class
End Namespace
