' Stand-in for the Windows Mobile device API Microsoft.WindowsCE.Forms: there is no soft keyboard
' and no screen to turn here, so each member only keeps the value that the program sets.

''' <summary>The soft keyboard; Enabled is only kept.</summary>
Public Class InputPanel
    Inherits System.ComponentModel.Component

    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        container.Add(Me)
    End Sub

    Public Property Enabled As Boolean
End Class

Public Enum ScreenOrientation
    Angle0 = 0
    Angle90 = 90
    Angle270 = 270
End Enum

''' <summary>The device's screen orientation; the value set is only kept.</summary>
Public Class SystemSettings
    Public Shared Property ScreenOrientation As ScreenOrientation
End Class
