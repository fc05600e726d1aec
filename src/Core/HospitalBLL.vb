Imports Cylaza.Mediware.CAS.Domain

Namespace Cylaza.Mediware.CAS.Core
    Public Class HospitalBLL

        ''' <summary>The hospitals that match the criteria: all of them when its code is empty.</summary>
        Public Function Retrieve(criteria As Criteria) As List(Of HospitalDto)
            Dim list As New List(Of HospitalDto)
            ' Each row value is assigned to a typed property by late binding, so the stored value
            ' is converted to the property's type, for example the smtpport column to Integer; the
            ' @mhcode = '' branch makes an empty criteria code match every row.
            For Each row As DataRow In Table("SELECT * FROM hospital WHERE @mhcode = '' OR mhcode = @mhcode ORDER BY mhcode", "@mhcode", criteria.mhcode).Rows
                list.Add(New HospitalDto With {
                    .HospitalName = row("hospitalname"), .HospitalAddress1 = row("address1"), .HospitalAddress2 = row("address2"),
                    .HospitalAddress3 = row("address3"), .HospitalAddress4 = row("address4"), .mailserverip = row("mailserverip"),
                    .smtpport = row("smtpport"), .flashmail = row("flashmail"), .mailidpwd = row("mailidpwd"), .sslenable = row("sslenable")})
            Next
            ' Rows keep the query's mhcode order; a code that matches nothing yields an empty
            ' list, not Nothing.
            Return list
        End Function

    End Class
End Namespace
