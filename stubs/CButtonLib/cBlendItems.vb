' Stand-in for CButtonLib.cBlendItems: the colours of a CButton's blended fill and their positions (0 to 1).
Public Class cBlendItems
    Public Property iColor As Color() = {Color.White, Color.Black}
    Public Property iPoint As Single() = {0.0!, 1.0!}
End Class
