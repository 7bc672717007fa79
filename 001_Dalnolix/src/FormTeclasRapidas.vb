''' <summary>
''' Lists the keys and mouse actions that the canvas (Animador3D) handles.
''' </summary>
Public Class FormTeclasRapidas

End Class
