' Stand-in for the Dotnetrix.Controls tab control library, which is not to be had here.
' It holds only what Form1.Designer.vb uses: plain TabControl and TabPage, with the extra
' properties kept but not drawn.

Public Enum TabAppearanceEX
    Normal
    Buttons
    FlatButtons
    Flat
End Enum

Public Class TabControlEX
    Inherits TabControl

    Public Shadows Property Appearance As TabAppearanceEX
    Public Property TabColor As Color
    Public Property UseVisualStyles As Boolean
End Class

Public Class TabPageEX
    Inherits TabPage
End Class
