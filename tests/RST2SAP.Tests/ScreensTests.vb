Imports System.Data.SqlClient
Imports RST2_SAP
Imports Xunit

''' <summary>
''' The screens, opened from the main window as the program joins them, against the SQL Server
''' stand-in on a new database file.
''' </summary>
Public Class ScreensTests
    ''' <summary>
    ''' These are the same default instances that the main window's Show calls open, so tests can
    ''' reach the screens they click open.
    ''' </summary>
    Private ReadOnly Forms As RST2_SAP.My.MyProject.MyForms = RST2_SAP.My.MyProject.Forms

    Shared Sub New()
        SqlServer.Start(IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".db"))
        Ler("insert into M2005 (StrM2005CodArtigo, strM2005Lote) values ('A1', 'L1'), ('A1', 'L2'), ('B2', 'L9')")
    End Sub

    ''' <summary>
    ''' Each row comes back as its column texts joined by "|", and a null column becomes empty text;
    ''' for example L2 with two nulls reads "L2||".
    ''' </summary>
    Private Shared Function Ler(ByVal sql As String) As List(Of String)
        Using Connecçao As New SqlConnection(Class_RstGlobais.conecçao), Commando As New SqlCommand(sql, Connecçao)
            Connecçao.Open()
            Dim leitor = Commando.ExecuteReader(), linhas As New List(Of String)
            While leitor.Read()
                linhas.Add(String.Join("|", Enumerable.Range(0, leitor.FieldCount).Select(Function(i) leitor(i).ToString())))
            End While
            Return linhas
        End Using
    End Function

    Private Function AbreAlteraValidades() As FormRst1AlteraValidades
        ' Clearing the default instance makes the next access build a new form, so no test
        ' inherits a screen left by another.
        Forms.FormRst1AlteraValidades = Nothing
        Forms.FormRst0Principal.Show()
        Forms.FormRst0Principal.AlteraValidadesToolStripMenuItem.PerformClick()
        Return Forms.FormRst1AlteraValidades
    End Function

    ''' <summary>
    ''' Drops down "Codigo de Artigo" on a new screen and chooses the article at that index.
    ''' </summary>
    Private Function EscolheArtigo(ByVal indice As Integer) As FormRst1AlteraValidades
        Dim Form = AbreAlteraValidades()
        ' Dropping the list down loads the articles first, so index 0 is A1 and index 2 is B2.
        Form.ComboBoxArtigos.DroppedDown = True
        Form.ComboBoxArtigos.SelectedIndex = indice
        Return Form
    End Function

    Private Shared Function Itens(ByVal combo As Windows.Forms.ComboBox) As String()
        Return combo.Items.Cast(Of String)().ToArray()
    End Function

    <Fact>
    Public Sub MenuOpensBothScreens()
        Assert.True(AbreAlteraValidades().Visible)
        Forms.FormRst0Principal.EntradasToolStripMenuItem.PerformClick()
        Assert.True(Forms.FormRst1Entradas.Visible)
        Forms.FormRst1Entradas.Close()
    End Sub

    <Fact>
    Public Sub OpeningEntradasRunsItsLoad()
        ' QtdEtiq is private, so reflection sets it to 5; reading 1 after the click shows the
        ' screen's Load ran when it opened.
        Dim campo = GetType(FormRst1Entradas).GetField("QtdEtiq", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        campo.SetValue(Forms.FormRst1Entradas, 5)
        Forms.FormRst0Principal.EntradasToolStripMenuItem.PerformClick()
        Assert.Equal(1, campo.GetValue(Forms.FormRst1Entradas))
        Forms.FormRst1Entradas.Close()
    End Sub

    <Fact>
    Public Sub ArticlesListOnceARowUntilCancelar()
        Dim Form = AbreAlteraValidades()
        Form.ComboBoxArtigos.Focus()
        ' Each seeded row gives one item, so A1 appears twice.
        Assert.Equal({"A1", "A1", "B2"}, Itens(Form.ComboBoxArtigos))
        ' An extra item that survives the drop-down shows the list is not reloaded while it holds
        ' items.
        Form.ComboBoxArtigos.Items.Add("antes")
        Form.ComboBoxArtigos.DroppedDown = True
        Assert.Equal({"A1", "A1", "B2", "antes"}, Itens(Form.ComboBoxArtigos))
        ' Once Cancelar empties it, dropping down reloads from the table and "antes" is gone.
        Form.ButtonCancelar.PerformClick()
        Form.ComboBoxArtigos.DroppedDown = False
        Form.ComboBoxArtigos.DroppedDown = True
        Assert.Equal({"A1", "A1", "B2"}, Itens(Form.ComboBoxArtigos))
    End Sub

    <Fact>
    Public Sub LotsOfTheChosenArticleHighestFirst()
        Dim Form = EscolheArtigo(0)
        ' Only A1's lots appear, and L2 comes before L1.
        Assert.Equal({"L2", "L1"}, Itens(Form.ComboBoxLotes))
        Form.ComboBoxArtigos.SelectedIndex = -1
        Assert.Empty(Itens(Form.ComboBoxLotes))
    End Sub

    <Fact>
    Public Sub CancelarEmptiesBothLists()
        Dim Form = EscolheArtigo(2)
        Form.ButtonCancelar.PerformClick()
        Assert.Empty(Itens(Form.ComboBoxArtigos))
        Assert.Empty(Itens(Form.ComboBoxLotes))
    End Sub

    <Fact>
    Public Sub SairClosesTheScreen()
        Dim Form = AbreAlteraValidades()
        Form.ButtonSair.PerformClick()
        Assert.True(Form.IsDisposed)
    End Sub

    <Fact>
    Public Sub GravarSavesTheChosenLotOnly()
        Dim Form = EscolheArtigo(0)
        ' Because of the descending order, index 1 is lot L1.
        Form.ComboBoxLotes.SelectedIndex = 1
        Form.DateTimeValidade.Value = #3/4/2027#
        Form.TextBoxObs.Text = "Reanálise"
        Form.ButtonGravar.PerformClick()
        Assert.Equal({"L1|" & CStr(#3/4/2027#) & "|Reanálise", "L2||", "L9||"}, Ler("select strM2005Lote, dtmM2005Validade, strM2005Obs from M2005 order by strM2005Lote"))
        Assert.Empty(Itens(Form.ComboBoxArtigos))
    End Sub
End Class
