' The English request detail: Form3, whose texts follow gLanguageType.
Public Class Form53
    Inherits Form3
End Class
