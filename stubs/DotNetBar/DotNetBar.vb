' Stand-in for the commercial DevComponents DotNetBar control library, which no registry here serves.
' It holds only the members PictureZhq uses: plain Windows Forms classes that keep the styling settings
' without drawing them.

Public Class Office2007Form
    Inherits Form
End Class

Public Class ButtonX
    Inherits Button

    Public Property ColorTable As eButtonColor
    Public Property Style As eDotNetBarStyle
End Class

Public Class StyleManager
    Inherits System.ComponentModel.Component

    Public Property ManagerStyle As eStyle
End Class

Public Enum eButtonColor
    Office2007WithBackground
End Enum

Public Enum eDotNetBarStyle
    Office2010
    Windows7
End Enum

Public Enum eStyle
    Office2010Silver
End Enum
