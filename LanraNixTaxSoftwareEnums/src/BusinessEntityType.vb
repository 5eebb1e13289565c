''' <summary>
''' Marks an entity as a Company, value 0, or a Person, value 1.
''' </summary>
Public Enum BusinessEntityType
    Company
    Person
End Enum
