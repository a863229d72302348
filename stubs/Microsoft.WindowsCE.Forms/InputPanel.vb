' Stand-in for the device's soft keyboard (Windows CE's InputPanel). There is no soft keyboard
' here, so Enabled is only kept.
Public Class InputPanel

    Public Property Enabled As Boolean

End Class
