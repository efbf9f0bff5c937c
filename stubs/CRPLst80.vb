' Stand-in for the component CRPLst80 (control PL, the pick list), rebuilt from its callers in src.
'
' PL sits on a form, invisible at run time. The form sets Tipo, Titulo, Sql (and Campo1..4,
' SqlOrdCod, SqlOrdAlfa, ...) and calls Ativa(): PL reads the rows, shows them in a modal list
' (form "frmPickList": ListView "lvLista", TextBox "txtProcura", RadioButtons "optCodigo" /
' "optDescricao", Buttons "cmdOK" / "cmdCancela"), puts the chosen row's first two columns in
' Retorno1/Retorno2 and raises Change(Indice, True); Change(Indice, False) when the list is
' closed without a choice; TrapError(...) when the database fails.
'   Tipo 0 kinds:  SELECT Campo1, Campo2[, Campo3[, Campo4]] FROM <Sql> <SqlOrdCod|SqlOrdAlfa>
'   Tipo 1 kinds:  Sql is a lookup group: SELECT cadCodDetAssunto, cadDenominacao FROM <Sql>
'   Tipo 3:        lotações of CodEmpresa (LOTACAO, lotHabilitado = 0); when Restricao = 3 and
'                  UserGrupo <> 0 only those of SIS_USUARIO_LOTACAO for UserID.
Imports System.ComponentModel
Imports System.Data.Odbc

Namespace CRPLst80

    Public Enum crEnumTipoPickList
        crplNone = -1
        crPlstSimples = 0
        CR_TIPO_TABELA = 0
        crTipoTitulo = 0
        crPListDuasColunas = 0
        crPickList = 1
        CR_TIPO_SQL = 1
        crLista = 1
        crplIntSQL = 1
        crPLCaracteristica = 1
        crPLMemo = 1
        crPLst_Itens = 1
        crPListUmaColuna = 1
        tplSQL = 1
        crNormal = 1
    End Enum

    Public Class PL
        Inherits UserControl
        Implements ISupportInitialize

        Public Event Change(ByVal Indice As Short, ByVal Status As Boolean)
        Public Event TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String)

        Public Property Tipo As crEnumTipoPickList = crEnumTipoPickList.crPlstSimples
        Public Property Titulo As String = ""
        Public Property Sql As String = ""
        Public Property Campo1 As String = ""
        Public Property Campo2 As String = ""
        Public Property Campo3 As String = ""
        Public Property Campo4 As String = ""
        Public Property TituloCol2 As String = ""
        Public Property TituloCol3 As String = ""
        Public Property TituloCol4 As String = ""
        Public Property SqlOrdCod As String = ""
        Public Property SqlOrdAlfa As String = ""
        Public Property DBClasse As Short = 2
        Public Property DBConexao As ADODB.Connection
        Public Property Indice As Short
        Public Property CodEmpresa As String = ""
        Public Property NroFilial As Short
        Public Property Restricao As Short
        Public Property UserGrupo As Short
        Public Property UserID As String = ""
        ''' <summary>
        ''' KeyPreview and AutoRedraw are only stored in this stub and nothing here reads them,
        ''' unlike a VB6 UserControl, where KeyPreview sends keystrokes to the control before its
        ''' child controls and AutoRedraw keeps a persistent image of what is drawn on it.
        ''' </summary>
        Public Property KeyPreview As Boolean
        Public Property AutoRedraw As Boolean

        Private mRetorno1 As String = ""
        Private mRetorno2 As String = ""
        Private mInvisivel As Boolean

        Public Sub New()
            Size = New Size(22, 22)
        End Sub

        ''' <summary>Code (first column) of the row chosen by the last Ativa.</summary>
        Public ReadOnly Property Retorno1 As String
            Get
                Return mRetorno1
            End Get
        End Property

        ''' <summary>Description (second column) of the row chosen by the last Ativa.</summary>
        Public ReadOnly Property Retorno2 As String
            Get
                Return mRetorno2
            End Get
        End Property

        Public Property InvisibleAtRuntime As Boolean
            Get
                Return mInvisivel
            End Get
            Set(value As Boolean)
                mInvisivel = value
                If value Then Visible = False
            End Set
        End Property

        ''' <summary>Reads the rows, shows the list and reports the choice through Change.</summary>
        Public Sub Ativa()
            Dim colunas As New List(Of String)
            Dim ordCod As String = OrderBy(SqlOrdCod)
            Dim ordAlfa As String = OrderBy(SqlOrdAlfa)
            Dim cmd As New OdbcCommand()
            Select Case CInt(Tipo)
                Case 0
                    For Each c As String In New String() {Campo1, Campo2, Campo3, Campo4}
                        If Trim(c & "") = "" Then Exit For
                        colunas.Add(c)
                    Next
                    If colunas.Count = 0 Then Exit Sub
                    cmd.CommandText = "SELECT " & String.Join(", ", colunas.ToArray()) & " FROM " & Sql
                Case 1
                    If Trim(Sql & "") = "" Then Exit Sub
                    colunas.Add("cadCodDetAssunto")
                    colunas.Add("cadDenominacao")
                    cmd.CommandText = "SELECT cadCodDetAssunto, cadDenominacao FROM " & Sql
                    ordCod = "ORDER BY cadCodDetAssunto"
                    ordAlfa = "ORDER BY cadDenominacao"
                Case 3
                    colunas.Add("lotCodLotacao")
                    colunas.Add("lotDenominacao")
                    cmd.CommandText = "SELECT lotCodLotacao, lotDenominacao FROM LOTACAO WHERE lotCodEmpresa = ? AND lotHabilitado = 0"
                    cmd.Parameters.AddWithValue("@p1", CodEmpresa & "")
                    If Restricao = 3 AndAlso UserGrupo <> 0 Then
                        cmd.CommandText &= " AND lotCodLotacao IN (SELECT CodLotacao FROM SIS_USUARIO_LOTACAO WHERE CodUsuario = ? AND CodEmpresa = ?)"
                        cmd.Parameters.AddWithValue("@p2", UserID & "")
                        cmd.Parameters.AddWithValue("@p3", CodEmpresa & "")
                    End If
                    ordCod = "ORDER BY lotCodLotacao"
                    ordAlfa = "ORDER BY lotDenominacao"
                Case Else
                    Exit Sub
            End Select
            If ordCod = "" Then ordCod = ordAlfa

            Dim titulos As New List(Of String) From {"Código", If(TituloCol2 = "", "Descrição", TituloCol2)}
            titulos.Add(If(TituloCol3 = "", "", TituloCol3))
            titulos.Add(If(TituloCol4 = "", "", TituloCol4))
            titulos = titulos.GetRange(0, Math.Min(Math.Max(colunas.Count, 2), 4))

            Dim cnx As ADODB.Connection = If(DBConexao, CRLib80.CR_Conexao.BD)
            Dim base As String = cmd.CommandText
            Dim leitor As Func(Of Boolean, List(Of String())) =
                Function(alfa As Boolean) As List(Of String())
                    cmd.CommandText = base & " " & If(alfa AndAlso ordAlfa <> "", ordAlfa, ordCod)
                    Return LeLinhas(cnx, cmd, colunas.Count)
                End Function

            Dim linhas As List(Of String())
            Try
                linhas = leitor(False)
            Catch ex As Exception
                RaiseErro(ex)
                Exit Sub
            End Try

            Dim escolha As String() = Nothing
            Using dlg As New ListaDialogo(If(Titulo = "", "Seleção", Titulo), titulos, linhas, ordAlfa <> "")
                AddHandler dlg.OrdemMudou, Sub(alfa As Boolean)
                                               Try
                                                   dlg.Mostra(leitor(alfa))
                                               Catch ex As Exception
                                                   RaiseErro(ex)
                                               End Try
                                           End Sub
                If dlg.ShowDialog(FindForm()) = DialogResult.OK Then escolha = dlg.Escolhida
            End Using

            If escolha Is Nothing Then
                RaiseEvent Change(Indice, False)
            Else
                mRetorno1 = escolha(0)
                mRetorno2 = If(escolha.Length > 1, escolha(1), "")
                RaiseEvent Change(Indice, True)
            End If
        End Sub

        Private Sub RaiseErro(ex As Exception)
            Dim cod As Integer = 0
            Dim oex As OdbcException = TryCast(ex, OdbcException)
            If oex IsNot Nothing AndAlso oex.Errors.Count > 0 Then cod = oex.Errors(0).NativeError
            RaiseEvent TrapError(1, cod, ex.Message, "PL.Ativa")
        End Sub

        ' "ORDER BY x" as given, or a bare column list made into one.
        Private Shared Function OrderBy(s As String) As String
            s = Trim(s & "")
            If s = "" Then Return ""
            If s.StartsWith("ORDER ", StringComparison.OrdinalIgnoreCase) Then Return s
            Return "ORDER BY " & s
        End Function

        ' Runs the command on the connection's ODBC connection; every value as text ("" for NULL).
        Friend Shared Function LeLinhas(cnx As ADODB.Connection, cmd As OdbcCommand, nColunas As Integer) As List(Of String())
            If cnx Is Nothing OrElse cnx.OdbcConnection Is Nothing Then
                Throw New InvalidOperationException("Não há conexão com o banco de dados.")
            End If
            cmd.Connection = cnx.OdbcConnection
            Dim linhas As New List(Of String())
            Using rd As OdbcDataReader = cmd.ExecuteReader()
                Dim n As Integer = Math.Min(nColunas, rd.FieldCount)
                While rd.Read()
                    Dim l(n - 1) As String
                    For i As Integer = 0 To n - 1
                        l(i) = Texto(rd.GetValue(i))
                    Next
                    linhas.Add(l)
                End While
            End Using
            Return linhas
        End Function

        Friend Shared Function Texto(v As Object) As String
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return ""
            If TypeOf v Is Date Then
                Dim d As Date = CDate(v)
                If d.TimeOfDay = TimeSpan.Zero Then Return d.ToString("dd/MM/yyyy")
                Return d.ToString("dd/MM/yyyy HH:mm:ss")
            End If
            Return Convert.ToString(v, Globalization.CultureInfo.InvariantCulture).TrimEnd()
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

    End Class

    ' The modal list shown by PL.Ativa (and by the registration picker's "..." button).
    Friend Class ListaDialogo
        Inherits Form

        Public Event OrdemMudou(ByVal alfa As Boolean)

        Private ReadOnly lv As New ListView()
        Private ReadOnly txtProcura As New TextBox()
        Private ReadOnly optCodigo As New RadioButton()
        Private ReadOnly optDescricao As New RadioButton()
        Private ReadOnly cmdOK As New Button()
        Private ReadOnly cmdCancela As New Button()
        Private mLinhas As List(Of String())
        Private mEscolhida As String()

        Public Sub New(titulo As String, colunas As List(Of String), linhas As List(Of String()), permiteAlfa As Boolean)
            Name = "frmPickList"
            Text = titulo
            FormBorderStyle = FormBorderStyle.FixedDialog
            MaximizeBox = False
            MinimizeBox = False
            ShowInTaskbar = False
            StartPosition = FormStartPosition.CenterParent
            ClientSize = New Size(520, 380)
            KeyPreview = True

            Dim lbl As New Label() With {.Text = "Procurar:", .Location = New Point(8, 11), .AutoSize = True}
            txtProcura.Name = "txtProcura"
            txtProcura.Location = New Point(70, 8)
            txtProcura.Width = 250
            optCodigo.Name = "optCodigo"
            optCodigo.Text = "Código"
            optCodigo.Location = New Point(335, 8)
            optCodigo.AutoSize = True
            optCodigo.Checked = True
            optDescricao.Name = "optDescricao"
            optDescricao.Text = "Descrição"
            optDescricao.Location = New Point(415, 8)
            optDescricao.AutoSize = True
            optDescricao.Enabled = permiteAlfa

            lv.Name = "lvLista"
            lv.View = View.Details
            lv.FullRowSelect = True
            lv.MultiSelect = False
            lv.HideSelection = False
            lv.Location = New Point(8, 36)
            lv.Size = New Size(504, 300)
            For i As Integer = 0 To colunas.Count - 1
                lv.Columns.Add(colunas(i), If(i = 1, 260, If(i = 0, 90, 110)))
            Next

            cmdOK.Name = "cmdOK"
            cmdOK.Text = "OK"
            cmdOK.Location = New Point(344, 346)
            cmdOK.Size = New Size(80, 26)
            cmdCancela.Name = "cmdCancela"
            cmdCancela.Text = "Cancelar"
            cmdCancela.Location = New Point(432, 346)
            cmdCancela.Size = New Size(80, 26)
            cmdCancela.DialogResult = DialogResult.Cancel
            AcceptButton = cmdOK
            CancelButton = cmdCancela

            Controls.AddRange(New Control() {lbl, txtProcura, optCodigo, optDescricao, lv, cmdOK, cmdCancela})
            AddHandler cmdOK.Click, AddressOf Confirma
            AddHandler lv.DoubleClick, AddressOf Confirma
            AddHandler txtProcura.TextChanged, Sub() Preenche()
            AddHandler optDescricao.CheckedChanged, Sub() RaiseEvent OrdemMudou(optDescricao.Checked)
            Mostra(linhas)
        End Sub

        Public ReadOnly Property Escolhida As String()
            Get
                Return mEscolhida
            End Get
        End Property

        Public Sub Mostra(linhas As List(Of String()))
            mLinhas = linhas
            Preenche()
        End Sub

        ' Fills the list with the rows that contain the search text in any column.
        Private Sub Preenche()
            Dim f As String = txtProcura.Text.Trim()
            lv.BeginUpdate()
            lv.Items.Clear()
            For Each l As String() In mLinhas
                If f <> "" AndAlso Not Array.Exists(l, Function(c) c.IndexOf(f, StringComparison.CurrentCultureIgnoreCase) >= 0) Then Continue For
                Dim it As New ListViewItem(l(0))
                For i As Integer = 1 To Math.Min(l.Length, lv.Columns.Count) - 1
                    it.SubItems.Add(l(i))
                Next
                it.Tag = l
                lv.Items.Add(it)
            Next
            lv.EndUpdate()
            If lv.Items.Count > 0 Then
                lv.Items(0).Selected = True
                lv.Items(0).Focused = True
            End If
        End Sub

        Private Sub Confirma(sender As Object, e As EventArgs)
            If lv.SelectedItems.Count = 0 Then Exit Sub
            mEscolhida = CType(lv.SelectedItems(0).Tag, String())
            DialogResult = DialogResult.OK
            Close()
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            ' Up/Down in the search box move the selection in the list.
            If txtProcura.Focused AndAlso (e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up) AndAlso lv.Items.Count > 0 Then
                Dim i As Integer = If(lv.SelectedIndices.Count > 0, lv.SelectedIndices(0), 0)
                i = Math.Max(0, Math.Min(lv.Items.Count - 1, i + If(e.KeyCode = Keys.Down, 1, -1)))
                lv.Items(i).Selected = True
                lv.Items(i).EnsureVisible()
                e.Handled = True
            End If
            MyBase.OnKeyDown(e)
        End Sub

    End Class

End Namespace
