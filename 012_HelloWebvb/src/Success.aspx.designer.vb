Option Strict On
Option Explicit On


Partial Public Class WebForm2
    
End Class
