<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RoundedRect
    Inherits System.Windows.Forms.Panel

    'Eseguire l'override di Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Componente finestra che esegue il drop del designer
    'Inserire il codice richiesto dal designer di finestra .
    Private components As System.ComponentModel.IContainer

    'NOTA: la seguente procedura è richiesta dal progettista di finestra.
    'Può essere modificata mediante il progettista di finestra.  
    'Non modificarla mediante l'editor del codice.
    <DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        'RoundedRect
        components = New ComponentModel.Container()
    End Sub

End Class
