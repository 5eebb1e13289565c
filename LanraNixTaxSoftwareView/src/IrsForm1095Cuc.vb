Imports LanraNix.TaxSoftware.ViewModel

''' <summary>
''' The 1095-C screen: employer-provided health insurance offer and coverage.
''' IrsFormEntryUc lays out the boxes below and runs the form through IrsForm1095CVm: the plan
''' start month, the offer of coverage, the employee's share and the section 4980H code by month
''' (lines 14 to 16), whether the employer provided self-insured coverage (Part III) and, for
''' each covered individual of lines 17 to 34, the name, TIN, date of birth and the months covered.
''' </summary>
Public Class IrsForm1095Cuc
    Inherits IrsFormEntryUc(Of IrsForm1095CVm)

    Private Shared ReadOnly Months As String() = {"AllMonths", "Jan", "Feb", "Mar", "April", "May", "June", "July", "Aug", "Sep", "Oct", "Nov", "Dec"}

    Public Sub New()
        MyBase.New(New IrsForm1095CVm(), "1095-C", "i109495c.pdf", Fields())
    End Sub

    Private Shared Function Fields() As String
        Dim list As New List(Of String) From {"StartMonth=Plan start month (01-12)"}
        list.AddRange(Months.Select(Function(m) "Coverage" & m & "=14 Offer of coverage code, " & MonthCaption(m)))
        list.AddRange(Months.Select(Function(m) "Contribution" & m & "=15 Employee share, " & MonthCaption(m)))
        list.AddRange(Months.Select(Function(m) "Section4980h" & m & "=16 Section 4980H safe harbor code, " & MonthCaption(m)))
        list.Add("IsCOVERAGE=Part III: employer provided self-insured coverage")
        For line = 17 To 34
            list.AddRange({"FirstName=first name", "MI=middle initial", "LastName=last name", "Suffix=name suffix", "TIN=SSN or other TIN"}.Select(Function(f) "L" & line & "_" & f.Replace("=", "=Line " & line & " ")))
            list.Add("L" & line & "_Dob=Line " & line & " date of birth (MM/DD/YYYY)")
            For Each m In Months
                list.Add("Is" & line & m & "=Line " & line & " covered, " & MonthCaption(m))
            Next
        Next
        Return String.Join(";", list)
    End Function

    Private Shared Function MonthCaption(month As String) As String
        Return If(month = "AllMonths", "all 12 months", month)
    End Function

End Class
