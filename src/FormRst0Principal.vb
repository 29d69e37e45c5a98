''' <summary>
''' Shows the default instances of FormRst1AlteraValidades and FormRst1Entradas when their menu
''' items on the main window are clicked.
''' </summary>
Public Class FormRst0Principal
    Private Sub AlteraValidadesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlteraValidadesToolStripMenuItem.Click
        FormRst1AlteraValidades.Show()
    End Sub

    Private Sub EntradasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EntradasToolStripMenuItem.Click
        FormRst1Entradas.Show()
    End Sub
End Class
