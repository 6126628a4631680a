' Marks properties with an attribute that carries no data of its own.
Namespace Data
<AttributeUsage(AttributeTargets.Property)> _
Public Class LookUpTableAttribute
    Inherits Attribute

End Class
End Namespace
