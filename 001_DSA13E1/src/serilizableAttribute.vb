''' <summary>
''' Declares an empty, non-inheritable custom attribute visible only within this assembly.
''' </summary>
Friend NotInheritable Class serilizableAttribute
    Inherits System.Attribute
End Class
