''' <summary>
''' Links one recipient to its filer and business entity and gathers every form record kept for it,
''' one collection per form type. The constructor fills all twenty-eight collections with empty
''' sets, so a new Recipient can take records at once. The scalar Ids and the object references are
''' separate properties, and nothing in this class keeps each Id matched with its object.
''' </summary>
Public Class Recipient

    ''' <summary>
    ''' Each collection property starts as an empty HashSet, so callers can Add or loop at once
    ''' without a null check. Because the setters are public, later code can still swap a set for
    ''' another collection or for Nothing. HashSet drops an Add that is equal to an item already
    ''' held, judged by the element type's own equality, which by default means the same object
    ''' instance.
    ''' </summary>
    Public Sub New()
        IrsFormData1095B = New HashSet(Of IrsFormData1095B)()
        IrsFormData1095C = New HashSet(Of IrsFormData1095C)()
        IrsFormData1098 = New HashSet(Of IrsFormData1098)()
        IrsFormData1098t = New HashSet(Of IrsFormData1098t)()
        IrsFormData1099A = New HashSet(Of IrsFormData1099A)()
        IrsFormData1099b = New HashSet(Of IrsFormData1099b)()
        IrsFormData1099c = New HashSet(Of IrsFormData1099c)()
        IrsFormData1099Cap = New HashSet(Of IrsFormData1099Cap)()
        IrsFormData1099Div = New HashSet(Of IrsFormData1099Div)()
        IrsFormData1099G = New HashSet(Of IrsFormData1099G)()
        IrsFormData1099Int = New HashSet(Of IrsFormData1099Int)()
        IrsFormData1099Ltc = New HashSet(Of IrsFormData1099Ltc)()
        IrsFormData1099Misc = New HashSet(Of IrsFormData1099Misc)()
        IrsFormData1099Oid = New HashSet(Of IrsFormData1099Oid)()
        IrsFormData1099Patr = New HashSet(Of IrsFormData1099Patr)()
        ' This is a second, separate set of the same element type as IrsFormData1099Patr, so a
        ' record in one is not seen through the other. The constructor must create it as well, or
        ' reading it would give Nothing.
        Me.IrsFormData1099Patr1 = New HashSet(Of IrsFormData1099Patr)()
        IrsFormData1099Q = New HashSet(Of IrsFormData1099Q)()
        IrsFormData1099R = New HashSet(Of IrsFormData1099R)()
        IrsFormData1099S = New HashSet(Of IrsFormData1099S)()
        IrsFormData1099Sa = New HashSet(Of IrsFormData1099Sa)()
        IrsFormData3922 = New HashSet(Of IrsFormData3922)()
        IrsFormData5498 = New HashSet(Of IrsFormData5498)()
        IrsFormData5498Esa = New HashSet(Of IrsFormData5498Esa)()
        IrsFormData5498Sa = New HashSet(Of IrsFormData5498Sa)()
        IrsFormDataW2 = New HashSet(Of IrsFormDataW2)()
        IrsFormDataW2c = New HashSet(Of IrsFormDataW2c)()
        IrsFormDataW2g = New HashSet(Of IrsFormDataW2g)()
        IrsFormData1099Nec = New HashSet(Of IrsFormData1099Nec)()
    End Sub

    Public Property Id As Long
    ''' <summary>
    ''' RecipientEntityId and FilerId are plain numbers beside the BusinessEntity and Filer
    ''' references. Setting one does not change the other, so both must be kept in step by whoever
    ''' fills this object.
    ''' </summary>
    Public Property RecipientEntityId As Long
    Public Property FilerId As Long
    Public Property FilerRecipientNumber As String

    ''' <summary>
    ''' All reference and collection properties are Overridable, so a derived type can replace how
    ''' they are read or stored.
    ''' </summary>
    Public Overridable Property BusinessEntity As BusinessEntity
    Public Overridable Property Filer As Filer
    Public Overridable Property IrsFormData1095B As ICollection(Of IrsFormData1095B)
    Public Overridable Property IrsFormData1095C As ICollection(Of IrsFormData1095C)
    Public Overridable Property IrsFormData1098 As ICollection(Of IrsFormData1098)
    Public Overridable Property IrsFormData1098t As ICollection(Of IrsFormData1098t)
    Public Overridable Property IrsFormData1099A As ICollection(Of IrsFormData1099A)
    Public Overridable Property IrsFormData1099b As ICollection(Of IrsFormData1099b)
    Public Overridable Property IrsFormData1099c As ICollection(Of IrsFormData1099c)
    Public Overridable Property IrsFormData1099Cap As ICollection(Of IrsFormData1099Cap)
    Public Overridable Property IrsFormData1099Div As ICollection(Of IrsFormData1099Div)
    Public Overridable Property IrsFormData1099G As ICollection(Of IrsFormData1099G)
    Public Overridable Property IrsFormData1099Int As ICollection(Of IrsFormData1099Int)
    Public Overridable Property IrsFormData1099Ltc As ICollection(Of IrsFormData1099Ltc)
    Public Overridable Property IrsFormData1099Misc As ICollection(Of IrsFormData1099Misc)
    Public Overridable Property IrsFormData1099Oid As ICollection(Of IrsFormData1099Oid)
    Public Overridable Property IrsFormData1099Patr As ICollection(Of IrsFormData1099Patr)
    Public Overridable Property IrsFormData1099Patr1 As ICollection(Of IrsFormData1099Patr)
    Public Overridable Property IrsFormData1099Q As ICollection(Of IrsFormData1099Q)
    Public Overridable Property IrsFormData1099R As ICollection(Of IrsFormData1099R)
    Public Overridable Property IrsFormData1099S As ICollection(Of IrsFormData1099S)
    Public Overridable Property IrsFormData1099Sa As ICollection(Of IrsFormData1099Sa)
    Public Overridable Property IrsFormData3922 As ICollection(Of IrsFormData3922)
    Public Overridable Property IrsFormData5498 As ICollection(Of IrsFormData5498)
    Public Overridable Property IrsFormData5498Esa As ICollection(Of IrsFormData5498Esa)
    Public Overridable Property IrsFormData5498Sa As ICollection(Of IrsFormData5498Sa)
    Public Overridable Property IrsFormDataW2 As ICollection(Of IrsFormDataW2)
    Public Overridable Property IrsFormDataW2c As ICollection(Of IrsFormDataW2c)
    Public Overridable Property IrsFormDataW2g As ICollection(Of IrsFormDataW2g)
    Public Overridable Property IrsFormData1099Nec As ICollection(Of IrsFormData1099Nec)
End Class
