' Panel that shows a QR code generated from a string, scaled to fit with Zoom layout.
Imports WebMovilAdmin.Ayudantes

Namespace Controles

  Public Class QRViewer
    Inherits Panel

    Public Sub New()
      Me.BackgroundImageLayout = ImageLayout.Zoom
    End Sub

    Public Sub MostrarCodigo(data As String)

      MostrarCodigo(QRCodeHelper.GenerarQR(data))

    End Sub

    Private Sub MostrarCodigo(img As Image)

      Dim oldImage As Image = Nothing
      If MyBase.BackgroundImage IsNot Nothing Then
        oldImage = MyBase.BackgroundImage
      End If

      ' The old image is disposed only after the new one is assigned, so the panel never holds a
      ' disposed image.
      MyBase.BackgroundImage = img
      If oldImage IsNot Nothing Then
        oldImage.Dispose()
      End If

    End Sub

    Public Sub LimpiarCodigo()

      ' The cast picks the Image overload, because a bare Nothing would fit both overloads.
      MostrarCodigo(CType(Nothing, Image))

    End Sub

  End Class
End Namespace
