Imports QRCoder

Namespace Ayudantes
''' <summary>
''' Draws QR codes with the QRCoder package.
''' </summary>
Public Class QRCodeHelper

    ''' <summary>
    ''' Level Q error correction, which lets roughly a quarter of the codewords be recovered.
    ''' </summary>
    Public Shared Function GenerarQR(data As String) As Image
        Using generador As New QRCodeGenerator()
            Using datosQR As QRCodeData = generador.CreateQrCode(data, QRCodeGenerator.ECCLevel.Q)
                Using codigo As New QRCode(datosQR)
                    ' Ten pixels per module, quiet zone included.
                    Return codigo.GetGraphic(10)
                End Using
            End Using
        End Using
    End Function

End Class
End Namespace
