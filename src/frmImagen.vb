''' <summary>
''' Muestra la foto del artículo seleccionado, entera y ajustada a la ventana.
''' </summary>
Public Class frmImagen

End Class
