''' <summary>
''' Dialog whose label explains how to name language files; OK closes it.
''' </summary>
Public Class InfoFrm
End Class
