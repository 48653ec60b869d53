' Hosts a BaseDialogoUserControl that fills the content panel. The Aceptar button asks that
' control to accept, closes with OK only when it agrees, and shows any exception in an error box.
Imports WebMovilAdmin.Extensions

Public Class Dialogo

    Private dialogUC As BaseDialogoUserControl

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal dialogUC As BaseDialogoUserControl)
        Me.New()
        Me.dialogUC = dialogUC
        pnlContent.Controls.Add(dialogUC)
        dialogUC.Dock = DockStyle.Fill
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        Try
            Me.Aceptar()
        Catch ex As Exception
            Me.ShowError(ex)
        End Try
    End Sub

    Private Sub Aceptar()
        ' If there is no hosted control, or PerformAceptar returns False, the dialog stays open.
        If dialogUC IsNot Nothing AndAlso dialogUC.PerformAceptar() Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

End Class
