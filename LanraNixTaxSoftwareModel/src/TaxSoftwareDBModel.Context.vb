' Provides one Entity Framework 6 DbContext through which the program queries and saves its
' tax-form, filer, recipient, lookup, temporary and view data. Construction binds it to a named
' connection string in the application configuration. The model comes from mapping metadata
' referenced by that connection string, not from the classes. Each DbSet property is one entity
' set: callers create a context, query or add through these sets, then call SaveChanges. Option
' Strict Off allows implicit narrowing conversions and late binding in this file.
Option Strict Off
Imports System.Data.Entity
Imports System.Data.Entity.Infrastructure

''' <summary>
''' Adding a table means adding its entity class and a DbSet property here, and putting the entity
''' in the mapping metadata. Without that, using the set throws because the type is not part of the
''' model.
''' </summary>
Public Class TaxSoftwareDBModelContainer
    Inherits DbContext

    Public Sub New()
        ' The "name=" prefix makes EF accept only a configuration connection string of that name
        ' and throw if none exists. Without it, the text could be treated as a database name and a
        ' database created by convention.
        MyBase.New("name=TaxSoftwareDBModelContainer")
    End Sub

    ''' <summary>
    ''' EF calls this only when the connection string carries no model metadata. Throwing here makes
    ''' a plain connection string fail on first use instead of quietly building a code-first model
    ''' from the classes.
    ''' </summary>
    Protected Overrides Sub OnModelCreating(modelBuilder As DbModelBuilder)
        Throw New UnintentionalCodeFirstException()
    End Sub

    ''' <summary>
    ''' Overridable lets derived contexts, such as test doubles, replace these sets. Because each
    ''' has a public setter, DbContext assigns every one a set instance during construction.
    ''' </summary>
    Public Overridable Property ACACountries As DbSet(Of ACACountry)
    Public Overridable Property BusinessEntities As DbSet(Of BusinessEntity)
    Public Overridable Property ErrorExcels As DbSet(Of ErrorExcel)
    Public Overridable Property Filers As DbSet(Of Filer)
    Public Overridable Property FilingDeadlines As DbSet(Of FilingDeadline)
    Public Overridable Property FormAlignments As DbSet(Of FormAlignment)
    Public Overridable Property IrsFormData1094B As DbSet(Of IrsFormData1094B)
    Public Overridable Property IrsFormData1094C As DbSet(Of IrsFormData1094C)
    Public Overridable Property IrsFormData1095B As DbSet(Of IrsFormData1095B)
    Public Overridable Property IrsFormData1095C As DbSet(Of IrsFormData1095C)
    Public Overridable Property IrsFormData1096 As DbSet(Of IrsFormData1096)
    Public Overridable Property IrsFormData1098 As DbSet(Of IrsFormData1098)
    Public Overridable Property IrsFormData1098E As DbSet(Of IrsFormData1098E)
    Public Overridable Property IrsFormData1098t As DbSet(Of IrsFormData1098t)
    Public Overridable Property IrsFormData1099A As DbSet(Of IrsFormData1099A)
    Public Overridable Property IrsFormData1099b As DbSet(Of IrsFormData1099b)
    Public Overridable Property IrsFormData1099c As DbSet(Of IrsFormData1099c)
    Public Overridable Property IrsFormData1099Cap As DbSet(Of IrsFormData1099Cap)
    Public Overridable Property IrsFormData1099Div As DbSet(Of IrsFormData1099Div)
    Public Overridable Property IrsFormData1099G As DbSet(Of IrsFormData1099G)
    Public Overridable Property IrsFormData1099Int As DbSet(Of IrsFormData1099Int)
    Public Overridable Property IrsFormData1099Ltc As DbSet(Of IrsFormData1099Ltc)
    Public Overridable Property IrsFormData1099Misc As DbSet(Of IrsFormData1099Misc)
    Public Overridable Property IrsFormData1099Oid As DbSet(Of IrsFormData1099Oid)
    Public Overridable Property IrsFormData1099Patr As DbSet(Of IrsFormData1099Patr)
    Public Overridable Property IrsFormData1099Q As DbSet(Of IrsFormData1099Q)
    Public Overridable Property IrsFormData1099R As DbSet(Of IrsFormData1099R)
    Public Overridable Property IrsFormData1099S As DbSet(Of IrsFormData1099S)
    Public Overridable Property IrsFormData1099Sa As DbSet(Of IrsFormData1099Sa)
    Public Overridable Property IrsFormData3921 As DbSet(Of IrsFormData3921)
    Public Overridable Property IrsFormData3922 As DbSet(Of IrsFormData3922)
    Public Overridable Property IrsFormData5498 As DbSet(Of IrsFormData5498)
    Public Overridable Property IrsFormData5498Esa As DbSet(Of IrsFormData5498Esa)
    Public Overridable Property IrsFormData5498Sa As DbSet(Of IrsFormData5498Sa)
    Public Overridable Property IrsFormDataW2 As DbSet(Of IrsFormDataW2)
    Public Overridable Property IrsFormDataW2c As DbSet(Of IrsFormDataW2c)
    Public Overridable Property IrsFormDataW2g As DbSet(Of IrsFormDataW2g)
    Public Overridable Property IrsFormDataW3 As DbSet(Of IrsFormDataW3)
    Public Overridable Property IrsFormDataW3c As DbSet(Of IrsFormDataW3c)
    Public Overridable Property lkupCountries As DbSet(Of lkupCountry)
    Public Overridable Property lkupEinValidPrefixes As DbSet(Of lkupEinValidPrefix)
    Public Overridable Property lkupStateOrProvinces As DbSet(Of lkupStateOrProvince)
    Public Overridable Property Preparers As DbSet(Of Preparer)
    Public Overridable Property Recipients As DbSet(Of Recipient)
    Public Overridable Property Settings As DbSet(Of Setting)
    Public Overridable Property SoftwareProductKeys As DbSet(Of SoftwareProductKey)
    Public Overridable Property StateCodes As DbSet(Of StateCode)
    Public Overridable Property TempBusinessEntities As DbSet(Of TempBusinessEntity)
    Public Overridable Property TempFilers As DbSet(Of TempFiler)
    Public Overridable Property TempRecipients As DbSet(Of TempRecipient)
    Public Overridable Property TempStateIds As DbSet(Of TempStateId)
    Public Overridable Property TempW3 As DbSet(Of TempW3)
    Public Overridable Property TempW3C As DbSet(Of TempW3C)
    Public Overridable Property TopDomainLists As DbSet(Of TopDomainList)
    Public Overridable Property TempEfileLists As DbSet(Of TempEfileList)
    Public Overridable Property TempExportPayers As DbSet(Of TempExportPayer)
    Public Overridable Property TempStateDatas As DbSet(Of TempStateData)
    ''' <summary>
    ''' The view and vw sets map database views as entities. Whether they accept inserts or updates
    ''' depends on the view definitions in the database, not on this class.
    ''' </summary>
    Public Overridable Property viewTempFilers As DbSet(Of viewTempFiler)
    Public Overridable Property viewTempRecipients As DbSet(Of viewTempRecipient)
    Public Overridable Property vwExcelErrors As DbSet(Of vwExcelError)
    Public Overridable Property vwFilers As DbSet(Of vwFiler)
    Public Overridable Property vwRecipients As DbSet(Of vwRecipient)
    ''' <summary>
    ''' Member order here has no effect on the mapping, so this set works the same as the other
    ''' IrsFormData sets despite its position.
    ''' </summary>
    Public Overridable Property IrsFormData1099Nec As DbSet(Of IrsFormData1099Nec)

End Class
