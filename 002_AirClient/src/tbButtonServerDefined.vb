' A tbButton subclass that adds no members or behavior of its own.
Imports quameVik.Components
Public Class tbButtonServerDefined
    Inherits tbButton

End Class
