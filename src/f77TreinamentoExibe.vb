''' <summary>
''' Shows one training record read-only. On load, three data objects get the same connection setup.
''' The training record is then fetched by person, company, event and course codes, and the course
''' and event details are fetched with the course company code to fill the labels. The toolbar only
''' closes the form.
''' </summary>
Friend Class f77TreinamentoExibe
    Inherits VBLibrary.VB6Form
    Dim oTrein As New o76CVTreinamentos
    Dim oTCurso As New o76TrnCursos
    Dim oTEve As New o76TrnEventos

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        MyBase.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Only the "SAI" key is handled; any other toolbar key is ignored.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        If button.Key = "SAI" Then
            VBLibrary.VB6Methods.Unload6(Me)
        End If

    End Sub
    Private Sub Form_Activate() Handles Me.Activate

        ' Sets the toolbar string again on every activation, replacing the value applied during
        ' load.
        CRTBAR1.CR_SetBarra("0")

    End Sub

    Private Sub Form_Load() Handles Me.Load

        setaHelpContextID(Me)

        ' From here on errors are skipped, so a failed call leaves its labels unfilled instead of
        ' stopping the load.
        On Error Resume Next

        ' Centres the form inside FMDI; for example, an FMDI height of 600 and a form height of
        ' 200 give a Top of 200.
        Top = (FMDI.Height - Height) / 2
        Left = (FMDI.Width - Width) / 2

        'Verifica se mostra ou não o titulo do toolbar
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        'inicializa a ToolBar
        CRTBAR1.CR_SetBarra("222222")


        ' Each object needs its connection and BDClasse set before its MontaSet call below.
        With oTrein
            SetaConexao(.BDConexao)
            .BDClasse = HSIS.BDClasse
        End With
        With oTCurso
            SetaConexao(.BDConexao)
            .BDClasse = HSIS.BDClasse
        End With
        With oTEve
            SetaConexao(.BDConexao)
            .BDClasse = HSIS.BDClasse
        End With

        With oTrein
            .CodPessoa = CV_colCodPessoa
            .CodEmpresa = CV_colCodEmpresa
            .CodEvento = CV_colCodEvento
            .CodCurso = CV_colCodCurso
            .TotalSet = False
            .MontaSet()
            ' A nonzero Retorno ends the load before any label is filled.
            If .Retorno <> 0 Then
                Exit Sub
            End If
            lblEvento.Caption = CV_colCodEvento
            lblCodCurso.Caption = CV_colCodCurso
            ' Situacao codes 0 to 5 map to status text; any other value leaves the caption
            ' unchanged.
            If .Situacao = 0 Then
                lblSituacao.Caption = "Em andamento"
            ElseIf .Situacao = 1 Then
                lblSituacao.Caption = "Concluído"
            ElseIf .Situacao = 2 Then
                lblSituacao.Caption = "Abandonado"
            ElseIf .Situacao = 3 Then
                lblSituacao.Caption = "Incompleto"
            ElseIf .Situacao = 4 Then
                lblSituacao.Caption = "Inscrito"
            ElseIf .Situacao = 5 Then
                lblSituacao.Caption = "Não Participou"
            End If

            ' An empty Conceito clears the label instead of looking up a description.
            If .Conceito <> "" Then
                lblConceito.Caption = .Conceito & "-" & oModObj.CR_fBuscaConceito(-1, .Conceito, .EscalaConceito)
            Else
                lblConceito.Caption = ""
            End If

            ' Inside this nested With, members refer to oTCurso; the course is looked up under
            ' P_EmpCurso, not the person's company.
            With oTCurso
                .CodEmpresa = P_EmpCurso
                .CodCurso = CV_colCodCurso
                .TotalSet = False
                .MontaSet(0, "")
                If .Retorno = 0 Then
                    lblCurso.Caption = .TituloCurso
                    lblQH.Caption = .CargaHoraria
                    lblArea.Caption = .Area & "-" & oModObj.CR_fGetDescrCarac("AREA", VBLibrary.VB6SpecialMethods.ByVal6(Of String)(.Area))
                End If
            End With
            With oTEve
                .CodEmpresa = P_EmpCurso
                .CodEvento = CV_colCodEvento
                .CodCurso = CV_colCodCurso
                .TotalSet = False
                .MontaSet()
                ' Event labels are filled only when the event read succeeds.
                If .Retorno = 0 Then
                    lblTitEvento.Caption = .TituloEvento
                    lblDtInicio.Caption = .DataInicio
                    lblDtFim.Caption = .DataTermino
                    lblCidade.Caption = .Cidade
                    lblEstado.Caption = .Estado
                    lblPais.Caption = .Pais
                End If
            End With
        End With

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles Me.Unload

        ' Errors during unload are ignored, and Cancel is never set.
        On Error Resume Next

    End Sub

End Class
