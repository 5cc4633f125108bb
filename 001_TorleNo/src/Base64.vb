' Declares a class with no members, with explicit variable declarations required.
Option Explicit On
Class Base64
End Class
