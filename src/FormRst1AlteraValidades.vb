' A form for changing a lot's expiry date and observation: the user picks an article and one of
' its active lots, both read from a database view, and the new values are written to table M2005.
' The article list loads when the article combo is entered or dropped open while it is empty.
' Choosing an article reloads the lot list for that article. Saving runs a parameterized update
' keyed on the article and lot texts, then clears both lists so they reload next time. Each
' database routine opens its own connection from Class_RstGlobais.conecçao and closes it in
' Finally.
Imports System.Data.SqlClient

Public Class FormRst1AlteraValidades
    Private Sub ButtonSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSair.Click
        Me.Close()
    End Sub

    Private Sub ButtonCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancelar.Click
        LimpaComboArtigos()
        LimpaComboLotes()

    End Sub


    ''' <summary>
    ''' Clearing the articles also clears the lots, because a lot list only applies to the article
    ''' it was loaded for.
    ''' </summary>
    Private Sub LimpaComboArtigos()
        ComboBoxArtigos.Items.Clear()
        LimpaComboLotes()
    End Sub
    Private Sub LimpaComboLotes()
        ComboBoxLotes.Items.Clear()
        DateTimeValidade.Text = ""
    End Sub


    Private Sub CarregaListaArtigos()
        ComboBoxArtigos.Items.Clear()


        ' A connection or query error is shown and leaves the list empty.
        Dim Connecçao As SqlConnection = Nothing
        Try
            Connecçao = New SqlConnection(Class_RstGlobais.conecçao)
            Connecçao.Open()

            Dim Commando As SqlCommand = New SqlCommand("select  StrM2005CodArtigo, strM2005Lote from USR_Rst2_View_ConsultaLotesActivos  ", Connecçao)
            Dim leitor As SqlDataReader


            leitor = Commando.ExecuteReader

            Dim Vartigo As String


            ' The Do/Loop on NextResult reads every result set the command returns, not only the
            ' first.
            Do
                While leitor.Read


                    ' Resetting per row means a failed read, such as a DBNull value that cannot
                    ' become a String, adds an empty entry rather than the previous row's article.
                    Vartigo = String.Empty

                    Try
                        Vartigo = leitor("StrM2005CodArtigo")

                    Catch ex As Exception

                    End Try


                    ComboBoxArtigos.Items.Add(Vartigo)


                End While

            Loop While leitor.NextResult

            FormRst0Principal.ToolStripProgressBar1.Value = 0

            leitor.Close()
            Connecçao.Close()

        Catch ex As Exception
            ComboBoxArtigos.Items.Clear()
            MsgBox(ex.Message)
        Finally
            If Connecçao IsNot Nothing Then Connecçao.Close()
        End Try

    End Sub

    Private Sub CarregaListaLotes(ByVal Produto As String)
        ComboBoxLotes.Items.Clear()

        ''•••••••••••••••••••••••••••••••••••••••
        ''Carrega Lotes
        ''•••••••••••••••••••••••••••••••••••••••
        Dim Connecçao As SqlConnection = Nothing
        Try
            Connecçao = New SqlConnection(Class_RstGlobais.conecçao)
            Connecçao.Open()

            ' Lots are listed in descending code order.
            Dim Commando As SqlCommand = New SqlCommand("select strM2005Lote from USR_Rst2_View_ConsultaLotesActivos where StrM2005CodArtigo = @Produto order by strM2005Lote DESC ", Connecçao)
            ' A Nothing selection becomes an empty string, so the query still runs and matches
            ' only rows whose article code is empty.
            Commando.Parameters.AddWithValue("@Produto", If(Produto, String.Empty))
            Dim leitor As SqlDataReader


            leitor = Commando.ExecuteReader

            Dim Vlote As String


            Do
                While leitor.Read


                    Vlote = String.Empty

                    Try
                        Vlote = leitor("strM2005Lote")

                    Catch ex As Exception

                    End Try


                    ComboBoxLotes.Items.Add(Vlote)


                End While

            Loop While leitor.NextResult

            FormRst0Principal.ToolStripProgressBar1.Value = 0

            leitor.Close()
            Connecçao.Close()

        Catch ex As Exception
            ' This also blanks the date field, not only the lot list.
            LimpaComboLotes()
            MsgBox(ex.Message)
        Finally
            If Connecçao IsNot Nothing Then Connecçao.Close()
        End Try

    End Sub

    Private Sub ComboBoxArtigos_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxArtigos.DropDown, ComboBoxArtigos.Enter

        ' Entering the article combo drops any lot list and date from an earlier choice before a
        ' new article is picked.
        LimpaComboLotes()
        ' The query runs only while the list is empty, so it is not repeated until Cancel or Save
        ' clears the list.
        If ComboBoxArtigos.Items.Count = 0 Then
            CarregaListaArtigos()
        End If


    End Sub


    Private Sub ComboBoxArtigos_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxArtigos.SelectedIndexChanged
        ' CType yields Nothing when no item is selected; CarregaListaLotes handles that case.
        Dim Produto As String = CType(ComboBoxArtigos.SelectedItem, String)
        ComboBoxLotes.Text = ""

        CarregaListaLotes(Produto)


    End Sub

    Private Sub ButtonGravar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGravar.Click

        Dim Connecçao As SqlConnection = Nothing
        Try
            Connecçao = New SqlConnection(Class_RstGlobais.conecçao)
            Connecçao.Open()

            ' The update matches on the combo texts, so typed text is used as it is. If no row
            ' matches, zero rows change and no message is shown.
            Dim Commando As SqlCommand = New SqlCommand("update M2005 set dtmM2005Validade = @Validade, strM2005Obs = @Obs where StrM2005CodArtigo = @Produto and strM2005Lote = @Lote", Connecçao)
            Commando.Parameters.AddWithValue("@Validade", DateTimeValidade.Value)
            Commando.Parameters.AddWithValue("@Obs", TextBoxObs.Text)
            Commando.Parameters.AddWithValue("@Produto", ComboBoxArtigos.Text)
            Commando.Parameters.AddWithValue("@Lote", ComboBoxLotes.Text)
            Commando.ExecuteNonQuery()
            ' Clearing after a save makes the next entry into the article combo reload fresh data.
            LimpaComboArtigos()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If Connecçao IsNot Nothing Then Connecçao.Close()
        End Try

    End Sub
End Class
