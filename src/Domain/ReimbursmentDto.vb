Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>The head of a reimbursement: one bill's documents through received, processed, acknowledged and returned.</summary>
    Public Class ReimbursmentDto
        Public Property Reimbursmentslno As String
        ''' <summary>
        ''' The reimbursement's key: "REQ" inserts a row under it, ignored if the number is taken,
        ''' and every later stage finds its row by it.
        ''' </summary>
        Public Property rei_no As String
        Public Property mhcode As String
        Public Property rei_moduleslno As String
        Public Property rei_billtype As String
        Public Property rei_ptno As String
        ''' <summary>
        ''' Dates are written as yyyy-MM-dd text, and each stage reads only its own date, e.g.
        ''' rei_chkdate on "CHK".
        ''' </summary>
        Public Property rei_Date As Date
        Public Property rei_Recvdate As Date
        Public Property rei_Recvuscode As String
        Public Property rei_duedate As Date
        Public Property rei_chkdate As Date
        Public Property rei_chkuscode As String
        Public Property rei_ackdate As Date
        Public Property rei_ackuscode As String
        Public Property rei_returdate As Date
        Public Property rei_returuscode As String
        ''' <summary>
        ''' Written on every stage; GetBillDetailsIndmode filters on it, its "SEL" mode standing for
        ''' "R".
        ''' </summary>
        Public Property rei_status As String
        Public Property rei_remarks As String
        ''' <summary>
        ''' Saved, with rei_payedamt, only by the "RET" stage.
        ''' </summary>
        Public Property rei_payment As String
        Public Property rei_payedamt As Decimal
    End Class
End Namespace
