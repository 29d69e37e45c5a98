' Windows Forms form that keeps six Parametro flags set to "SIM", an empty ParametroObs and
' QtdEtiq of 1, restoring these values when it loads and releasing designer components when it is
' disposed.
Partial Public Class FormRst1Entradas
    Inherits System.Windows.Forms.Form

#Region "Variáveis"

    Dim Parametro1 As String = "SIM"
    Dim Parametro2 As String = "SIM"
    Dim Parametro3 As String = "SIM"
    Dim Parametro4 As String = "SIM"
    Dim Parametro5 As String = "SIM"
    Dim Parametro6 As String = "SIM"
    Dim ParametroObs As String = String.Empty
    Dim QtdEtiq As Integer = 1

#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub FormRst1Entradas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Restores the field-initializer values, so anything assigned between construction and the
        ' form's load is overwritten.
        Parametro1 = "SIM"
        Parametro2 = "SIM"
        Parametro3 = "SIM"
        Parametro4 = "SIM"
        Parametro5 = "SIM"
        Parametro6 = "SIM"
        ParametroObs = String.Empty
        QtdEtiq = 1
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only when disposing is True and the designer created a
        ' container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in every case so the base form releases its own resources.
        MyBase.Dispose(disposing)
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

End Class
