' Stand-in for the component CRToolBar80 (control CRTBAR, the record toolbar docked at the top of
' the edit forms), rebuilt from its callers in src.
'
' Buttons (numbers used by CR_SetBotao / CR_BotaoAtivo / CR_ClicaBotao, key raised in Clicado):
'   1 SAI, 2 (separator), 3 INCLUI, 4 EDITA, 5 EXCLUI, 6 SALVA, 7 CANCELA, 8 PESQUISA, 9 IMPRIME.
' CR_SetBarra("d1d2..d7") sets buttons 3..9 from the digits (0 hidden, 1 enabled, 2 shown but
' disabled; missing digits are 0). SAI is not in the string and stays as it is (enabled).
Imports System.ComponentModel

Namespace CRToolBar80

    ' Button numbers under every name the forms use.
    Public Enum crEnumTBBotoes
        crSAI = 1
        crTBSair = 1
        crtbSai = 1
        tbSai = 1
        TBB_SAI = 1
        crTBtn_Sair = 1
        CRTBIncluir = 3
        crTBBotIncluir = 3
        crTBtn_Incluir = 3
        CRTBEDITA = 4
        crTBBotEditar = 4
        crTBEdit = 4
        crTBAltera = 4
        crTBAlterar = 4
        CRTBSALVA = 6
        crTBBotSalva = 6
        crTBSALVAR = 6
        crTBSave = 6
        crTBtn_Salvar = 6
        TBB_SALVA = 6
        crTBGravar = 6
        Cancela = 7
        CRTBCANCELA = 7
        crTBCancelar = 7
        crTBCancel = 7
        tbCancela = 7
        TBB_CANCELA = 7
        crTBDesfazer = 7
        crPROXIMO = 8
        crTBPesquisar = 8
    End Enum

    ' Button status for CR_SetBotao (same meaning as the CR_SetBarra digits: 1 = enabled).
    Public Enum crEnumTBBotaoStatus
        CRTBATIVO = 1
        crTBBotStatusAtivo = 1
    End Enum

    Public Class CRTBAR
        Inherits UserControl
        Implements ISupportInitialize

        Public Event Clicado(ByVal Button As VBLibrary.VB6Button)

        Private Const NBOTOES As Integer = 9
        Private ReadOnly mKeys() As String = {"", "SAI", "", "INCLUI", "EDITA", "EXCLUI", "SALVA", "CANCELA", "PESQUISA", "IMPRIME"}
        Private ReadOnly mCaptions() As String = {"", "Sair", "", "Incluir", "Alterar", "Excluir", "Salvar", "Cancelar", "Pesquisar", "Imprimir"}
        Private ReadOnly mStatus(NBOTOES) As Integer
        Private ReadOnly mItens(NBOTOES) As ToolStripItem
        Private ReadOnly mBarra As ToolStrip
        Private mMostraTitulo As Boolean = True
        Private mAlign As VBLibrary.VBRUN.AlignConstants
        Private mAutoRedraw As Boolean
        Private mSalvaDefinido As Boolean   ' the form set Salvar (the bar or the button) during its click

        Public Sub New()
            mBarra = New ToolStrip()
            mBarra.Name = "tbBarra"
            mBarra.Dock = DockStyle.Fill
            mBarra.GripStyle = ToolStripGripStyle.Hidden
            mBarra.ImageScalingSize = New Size(16, 16)
            For i As Integer = 1 To NBOTOES
                If i = 2 Then
                    mItens(i) = New ToolStripSeparator()
                Else
                    Dim b As New ToolStripButton(mCaptions(i))
                    b.Name = "btn" & mKeys(i)
                    b.Tag = i
                    b.ToolTipText = mCaptions(i)
                    b.Image = Icone(mCaptions(i), i)
                    b.TextImageRelation = TextImageRelation.ImageAboveText
                    AddHandler b.Click, AddressOf Botao_Click
                    mItens(i) = b
                End If
                mBarra.Items.Add(mItens(i))
            Next
            Controls.Add(mBarra)
            Height = 39
            Dock = DockStyle.Top
            mStatus(1) = 1
            Atualiza()
        End Sub

        ' A 16x16 picture for a button: a coloured square with the caption's initial.
        Private Shared Function Icone(caption As String, i As Integer) As Image
            Dim cores() As Color = {Color.Gray, Color.DarkRed, Color.Gray, Color.SeaGreen, Color.SteelBlue,
                                    Color.Firebrick, Color.RoyalBlue, Color.DarkOrange, Color.Teal, Color.DimGray}
            Dim bmp As New Bitmap(16, 16)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(Color.Transparent)
                Using br As New SolidBrush(cores(i))
                    g.FillRectangle(br, 1, 1, 14, 14)
                End Using
                Using f As New Font("Microsoft Sans Serif", 7.5F, FontStyle.Bold)
                    Dim sf As New StringFormat() With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
                    g.DrawString(caption.Substring(0, 1), f, Brushes.White, New RectangleF(0, 0, 16, 16), sf)
                End Using
            End Using
            Return bmp
        End Function

        Private Sub Atualiza()
            For i As Integer = 1 To NBOTOES
                If i = 2 Then
                    ' The separator shows only when something follows SAI.
                    Dim algum As Boolean = False
                    For j As Integer = 3 To NBOTOES
                        If mStatus(j) <> 0 Then algum = True
                    Next
                    mItens(i).Visible = algum AndAlso mStatus(1) <> 0
                Else
                    mItens(i).Visible = (mStatus(i) <> 0)
                    mItens(i).Enabled = (mStatus(i) = 1)
                    If mMostraTitulo Then
                        mItens(i).DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
                    Else
                        mItens(i).DisplayStyle = ToolStripItemDisplayStyle.Image
                    End If
                End If
            Next
        End Sub

        Protected Overrides Sub OnFontChanged(e As EventArgs)
            MyBase.OnFontChanged(e)
            If mBarra IsNot Nothing Then mBarra.Font = Font
        End Sub

        Private Sub Botao_Click(sender As Object, e As EventArgs)
            CR_ClicaBotao(CInt(CType(sender, ToolStripItem).Tag))
        End Sub

        ''' <summary>Sets buttons 3..9 from the digits of estado (0 hidden, 1 enabled, 2 disabled).</summary>
        Public Sub CR_SetBarra(ByVal estado As String)
            If estado Is Nothing Then estado = ""
            For p As Integer = 1 To NBOTOES - 2
                Dim d As String = If(p <= estado.Length, estado.Substring(p - 1, 1), "0")
                Select Case d
                    Case "1" : mStatus(p + 2) = 1
                    Case "2" : mStatus(p + 2) = 2
                    Case Else : mStatus(p + 2) = 0
                End Select
            Next
            mSalvaDefinido = True
            Atualiza()
        End Sub

        ''' <summary>Sets one button: status 0 hidden, 1 enabled, 2 shown but disabled.</summary>
        Public Sub CR_SetBotao(ByVal botao As Integer, ByVal status As Integer)
            If botao < 1 OrElse botao > NBOTOES OrElse botao = 2 Then Exit Sub
            mStatus(botao) = If(status = 1 OrElse status = 2, status, 0)
            If botao = 6 Then mSalvaDefinido = True
            Atualiza()
        End Sub

        ''' <summary>True when the button is shown and enabled.</summary>
        Public Function CR_BotaoAtivo(ByVal botao As Integer) As Boolean
            If botao < 1 OrElse botao > NBOTOES OrElse botao = 2 Then Return False
            Return mStatus(botao) = 1
        End Function

        ''' <summary>
        ''' Clicks the button in code: raises Clicado with its key whatever its state (the forms ask
        ''' CR_BotaoAtivo first where the state matters). Salvar is not active while its own click
        ''' runs, and gets its state back afterwards unless the form set it during the click.
        ''' </summary>
        Public Sub CR_ClicaBotao(ByVal botao As Integer)
            If botao < 1 OrElse botao > NBOTOES OrElse botao = 2 Then Exit Sub
            Dim b As New VBLibrary.VB6Button()
            b.Key = mKeys(botao)
            b.Caption = mCaptions(botao)
            If botao <> 6 Then
                RaiseEvent Clicado(b)
                Exit Sub
            End If
            Dim antes As Integer = mStatus(6)
            Dim definido As Boolean = mSalvaDefinido
            mSalvaDefinido = False
            If antes = 1 Then mStatus(6) = 2
            Try
                RaiseEvent Clicado(b)
            Finally
                If Not mSalvaDefinido Then mStatus(6) = antes
                mSalvaDefinido = mSalvaDefinido OrElse definido
                If Not IsDisposed Then Atualiza()
            End Try
        End Sub

        ''' <summary>Shows the captions under the pictures (True) or the pictures only.</summary>
        Public Sub CR_MostraTitulo(ByVal mostra As Boolean)
            mMostraTitulo = mostra
            Atualiza()
        End Sub

        Public ReadOnly Property crTBSalvar As crEnumTBBotoes
            Get
                Return crEnumTBBotoes.CRTBSALVA
            End Get
        End Property

        Public ReadOnly Property crTBFechar As crEnumTBBotoes
            Get
                Return crEnumTBBotoes.crSAI
            End Get
        End Property

        Public Property Align As VBLibrary.VBRUN.AlignConstants
            Get
                Return mAlign
            End Get
            Set(value As VBLibrary.VBRUN.AlignConstants)
                mAlign = value
                Select Case CInt(value)
                    Case 1 : Dock = DockStyle.Top
                    Case 2 : Dock = DockStyle.Bottom
                    Case 3 : Dock = DockStyle.Left
                    Case 4 : Dock = DockStyle.Right
                    Case Else : Dock = DockStyle.None
                End Select
            End Set
        End Property

        Public Property AutoRedraw As Boolean
            Get
                Return mAutoRedraw
            End Get
            Set(value As Boolean)
                mAutoRedraw = value
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

    End Class

End Namespace
