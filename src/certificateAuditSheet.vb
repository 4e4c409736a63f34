''' <summary>
''' Holds one certificate record and appends it as a new row on the destination workbook's
''' CertificateAudit sheet. addLineToAuditSheet finds the first row from 2 down whose column 6 is
''' empty, fills columns 1 to 12 and 16 from the fields, then autofits the columns.
''' </summary>
Friend Class CertificateAuditSheet


    Public project As String
    Public field As CAfieldType
    Public CA As String
    Public description As String
    Public Type As String
    Public CertificateNumber As String
    Public ReportDate As Date
    Public CertificationDate As Date
    Public paymentDue As Double
    Public CAamount As Double
    Public CAamountToDate As Double
    Public CARemaining As Double
    Public ChequeDueDate As Date
    Public SupplierContractor As String
    Public Sub addLineToAuditSheet(ByVal destinationBook As evefile)
        Dim destinationBlankSheet = destinationBook.CertificateAudit
        ' Scanning starts at row 2, so row 1 is never checked or written.
        Dim destinationcellidx = 2
        ' Only column 6 decides whether a row is free; if rows 2 and 3 have a value there, row 4
        ' is written.
        Do Until destinationBlankSheet.Cells(destinationcellidx, 6).value Is Nothing
            destinationcellidx = destinationcellidx + 1
        Loop
        destinationBlankSheet.Cells(destinationcellidx, 1).value = project
        destinationBlankSheet.Cells(destinationcellidx, 2).value = GetGroupingfieldName(field)
        destinationBlankSheet.Cells(destinationcellidx, 3).value = CA
        destinationBlankSheet.Cells(destinationcellidx, 4).value = Type
        destinationBlankSheet.Cells(destinationcellidx, 5).value = CertificateNumber
        destinationBlankSheet.Cells(destinationcellidx, 6).value = ReportDate
        destinationBlankSheet.Cells(destinationcellidx, 7).value = CertificationDate
        destinationBlankSheet.Cells(destinationcellidx, 8).value = paymentDue
        destinationBlankSheet.Cells(destinationcellidx, 9).value = CAamount
        destinationBlankSheet.Cells(destinationcellidx, 10).value = CAamountToDate
        destinationBlankSheet.Cells(destinationcellidx, 11).value = CARemaining
        destinationBlankSheet.Cells(destinationcellidx, 12).value = ChequeDueDate
        ' Columns 13 to 15 are left untouched.
        destinationBlankSheet.Cells(destinationcellidx, 16).value = SupplierContractor
        destinationBlankSheet.Columns.AutoFit()
    End Sub
End Class
