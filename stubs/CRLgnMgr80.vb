' Stand-in for the login component CRLgnMgr80: the login dialogs and the profile of the user who
' logged in. Users are the rows of SIS_USUARIO (Senha = SHA2(password, 256) in hex, Situacao 0 =
' active). The start-up dialog is a Form named "frmLogin" with TextBoxes "txtUsuario" and
' "txtSenha" and Buttons "cmdOK" and "cmdCancela"; the password change dialog is "frmTrocaSenha"
' with "txtUsuario" (read only), "txtSenha" (current), "txtNovaSenha", "txtConfirmacao", "cmdOK",
' "cmdCancela".
Imports System.Data.Odbc
Imports System.Security.Cryptography
Imports System.Text

Namespace CRLgnMgr80

    Public Class CRPerfil
        Public Property CR_UserID As String = ""
        Public Property CR_UserNome As String = ""
        Public Property CR_UserNivel As Short
        Public Property CR_UserNomeNivel As String = ""
        Public Property CR_UserPrivilegioNivel As String = ""
    End Class

    Public Class CRGerenciadorLogin
        Private Const MaxTentativas As Integer = 3

        ' The start-up login on the connection cnx (already open). Nothing when cancelled or after
        ' three wrong attempts.
        Public Function CR_Login(cnx As ADODB.Connection) As CRPerfil
            Return PedeLogin(cnx, "", True, "", "Login")
        End Function

        ' Asks the password of user again (unlocking the module); the user cannot be changed.
        Public Function CR_LoginInterno(user As String) As CRPerfil
            Return PedeLogin(CRLib80.CR_Conexao.BD, user, False, user, "Desbloqueio do Módulo")
        End Function

        ' Like CR_LoginInterno, but any active user may log in (the user field is editable).
        Public Function CR_LoginInternoFlexivel(user As String) As CRPerfil
            Return PedeLogin(CRLib80.CR_Conexao.BD, user, True, "", "Login")
        End Function

        ' Changes the password of user: True when it was changed, False when cancelled.
        Public Function CR_TrocaSenha(user As String) As Boolean
            Dim cnx As ADODB.Connection = CRLib80.CR_Conexao.BD
            If Not ConexaoAberta(cnx) Then Return False
            Using f As New Form(), t As New TableLayoutPanel()
                f.Name = "frmTrocaSenha"
                f.Text = "Troca de Senha"
                Dim txtUsuario As TextBox = Campo(f, t, "Usuário:", "txtUsuario", False)
                Dim txtSenha As TextBox = Campo(f, t, "Senha atual:", "txtSenha", True)
                Dim txtNova As TextBox = Campo(f, t, "Nova senha:", "txtNovaSenha", True)
                Dim txtConf As TextBox = Campo(f, t, "Confirmação:", "txtConfirmacao", True)
                txtUsuario.Text = user
                txtUsuario.ReadOnly = True
                Dim cmdOK As Button = Botoes(f, t)
                AddHandler cmdOK.Click,
                    Sub()
                        Try
                            If Verifica(cnx, user, txtSenha.Text, True) Is Nothing Then
                                txtSenha.Focus()
                            ElseIf txtNova.Text = "" Then
                                MessageBox.Show("Informe a nova senha.", f.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                txtNova.Focus()
                            ElseIf txtNova.Text <> txtConf.Text Then
                                MessageBox.Show("A confirmação não confere com a nova senha.", f.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                txtConf.Focus()
                            Else
                                Using cmd As New OdbcCommand("UPDATE SIS_USUARIO SET Senha = ? WHERE Codigo = ?", cnx.OdbcConnection)
                                    cmd.Parameters.Add("s", OdbcType.VarChar).Value = Hash(txtNova.Text)
                                    cmd.Parameters.Add("u", OdbcType.VarChar).Value = user
                                    cmd.ExecuteNonQuery()
                                End Using
                                f.DialogResult = DialogResult.OK
                            End If
                        Catch ex As Exception
                            MessageBox.Show(ex.Message, f.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                    End Sub
                f.ActiveControl = txtSenha
                Return f.ShowDialog() = DialogResult.OK
            End Using
        End Function

        Private Function PedeLogin(cnx As ADODB.Connection, user As String, editavel As Boolean, soUsuario As String, titulo As String) As CRPerfil
            If Not ConexaoAberta(cnx) Then Return Nothing
            Dim perfil As CRPerfil = Nothing
            Dim erros As Integer = 0
            Using f As New Form(), t As New TableLayoutPanel()
                f.Name = "frmLogin"
                f.Text = titulo
                Dim txtUsuario As TextBox = Campo(f, t, "Usuário:", "txtUsuario", False)
                Dim txtSenha As TextBox = Campo(f, t, "Senha:", "txtSenha", True)
                txtUsuario.Text = If(user, "")
                txtUsuario.ReadOnly = Not editavel
                Dim cmdOK As Button = Botoes(f, t)
                AddHandler cmdOK.Click,
                    Sub()
                        Try
                            Dim codigo As String = txtUsuario.Text.Trim()
                            Dim p As CRPerfil = Nothing
                            If soUsuario <> "" AndAlso Not String.Equals(codigo, soUsuario.Trim(), StringComparison.OrdinalIgnoreCase) Then
                                MessageBox.Show("Informe a senha do usuário " & soUsuario & ".", f.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Else
                                p = Verifica(cnx, codigo, txtSenha.Text, True)
                            End If
                            If p IsNot Nothing Then
                                perfil = p
                                f.DialogResult = DialogResult.OK
                                Exit Sub
                            End If
                            erros += 1
                            If erros >= MaxTentativas Then
                                MessageBox.Show("Número de tentativas esgotado.", f.Text, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                                f.DialogResult = DialogResult.Cancel
                            Else
                                txtSenha.Text = ""
                                txtSenha.Focus()
                            End If
                        Catch ex As Exception
                            MessageBox.Show(ex.Message, f.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                    End Sub
                f.ActiveControl = If(editavel AndAlso txtUsuario.Text = "", txtUsuario, txtSenha)
                If f.ShowDialog() <> DialogResult.OK Then Return Nothing
            End Using
            Return perfil
        End Function

        ' The profile of user when senha is its password and the user is active; otherwise
        ' Nothing (after a message when avisa is True).
        Private Shared Function Verifica(cnx As ADODB.Connection, user As String, senha As String, avisa As Boolean) As CRPerfil
            Dim p As CRPerfil = Nothing
            Dim msg As String = "Usuário ou senha inválidos."
            Using cmd As New OdbcCommand("SELECT Codigo, Nome, Senha, Nivel, NomeNivel, PrivilegioNivel, Situacao FROM SIS_USUARIO WHERE Codigo = ?", cnx.OdbcConnection)
                cmd.Parameters.Add("u", OdbcType.VarChar).Value = If(user, "")
                Using rd As OdbcDataReader = cmd.ExecuteReader()
                    If rd.Read() AndAlso String.Equals(CStr(rd("Senha")), Hash(senha), StringComparison.OrdinalIgnoreCase) Then
                        If CInt(rd("Situacao")) <> 0 Then
                            msg = "Usuário inativo."
                        Else
                            p = New CRPerfil With {
                                .CR_UserID = CStr(rd("Codigo")),
                                .CR_UserNome = CStr(rd("Nome")),
                                .CR_UserNivel = CShort(rd("Nivel")),
                                .CR_UserNomeNivel = CStr(rd("NomeNivel")),
                                .CR_UserPrivilegioNivel = CStr(rd("PrivilegioNivel"))}
                        End If
                    End If
                End Using
            End Using
            If p Is Nothing AndAlso avisa Then MessageBox.Show(msg, "Login", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return p
        End Function

        ' SHA-256 of the UTF-8 text in lower-case hex, as MariaDB's SHA2(x, 256).
        Private Shared Function Hash(senha As String) As String
            Using sha As SHA256 = SHA256.Create()
                Dim sb As New StringBuilder()
                For Each b As Byte In sha.ComputeHash(Encoding.UTF8.GetBytes(If(senha, "")))
                    sb.Append(b.ToString("x2"))
                Next
                Return sb.ToString()
            End Using
        End Function

        Private Shared Function ConexaoAberta(cnx As ADODB.Connection) As Boolean
            If cnx IsNot Nothing AndAlso cnx.OdbcConnection IsNot Nothing Then Return True
            MessageBox.Show("A conexão com o banco de dados não está aberta.", "Login", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Function

        ' Adds a row "label: text box" to the dialog's table.
        Private Shared Function Campo(f As Form, t As TableLayoutPanel, rotulo As String, nome As String, senha As Boolean) As TextBox
            If t.Parent Is Nothing Then
                f.FormBorderStyle = FormBorderStyle.FixedDialog
                f.StartPosition = FormStartPosition.CenterScreen
                f.MaximizeBox = False
                f.MinimizeBox = False
                f.ShowInTaskbar = False
                f.AutoSize = True
                f.AutoSizeMode = AutoSizeMode.GrowAndShrink
                t.ColumnCount = 2
                t.AutoSize = True
                t.Padding = New Padding(8)
                f.Controls.Add(t)
            End If
            Dim lbl As New Label With {.Text = rotulo, .AutoSize = True, .Anchor = AnchorStyles.Left}
            Dim txt As New TextBox With {.Name = nome, .Width = 180}
            If senha Then txt.UseSystemPasswordChar = True
            t.Controls.Add(lbl)
            t.Controls.Add(txt)
            Return txt
        End Function

        ' Adds the OK / Cancel buttons; returns cmdOK.
        Private Shared Function Botoes(f As Form, t As TableLayoutPanel) As Button
            Dim cmdOK As New Button With {.Name = "cmdOK", .Text = "OK", .AutoSize = True}
            Dim cmdCancela As New Button With {.Name = "cmdCancela", .Text = "Cancela", .AutoSize = True, .DialogResult = DialogResult.Cancel}
            Dim p As New FlowLayoutPanel With {.AutoSize = True, .FlowDirection = FlowDirection.RightToLeft, .Anchor = AnchorStyles.Right}
            p.Controls.Add(cmdCancela)
            p.Controls.Add(cmdOK)
            t.Controls.Add(New Label With {.AutoSize = True})
            t.Controls.Add(p)
            f.AcceptButton = cmdOK
            f.CancelButton = cmdCancela
            Return cmdOK
        End Function
    End Class

End Namespace
