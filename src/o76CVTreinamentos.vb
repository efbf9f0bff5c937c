Option Strict Off
Option Explicit On

'#########################################################################
'DESCRICAO TABELA PARTICIPANTES DE TREINAMENTO (treinamentos da pessoa)
'NOME DA TABELA         : TRN_PARTICIPANTE
'CHAVE DA TABELA
'CAMPO                TIPO
'ptcCodEmpresa         Text         (10)
'ptcCodPessoa          Integer
'ptcCodEvento          Text         (10)
'ptcCodCurso           Text         (10)
'CAMPOS DA TABELA
'ptcSituacao           Integer      (0 andamento, 1 concluido, 2 abandonado,
'                                    3 incompleto, 4 inscrito, 5 nao participou)
'ptcConceito           Text         (10)
'ptcEscalaConceito     Text         (10)
'CAMPOS RELACIONADOS
'TituloCurso           TRN_CURSO.crsTituloCurso
'#########################################################################
Class o76CVTreinamentos
	Implements IDisposable
	
	
	
	'% TRATAMENTO DE ERROS DA CLASSE ******************************************
	Private Const ctObj As String = "o76CVTreinamentos"
	'**************************************************************************
	
	'% VARIAVEIS INTERNAS DA CLASSE *******************************************
	Private mCnx As ADODB.Connection
	Private mDset As ADODB.Recordset
	Private mRetorno As Short
	Private mTotalSet As Boolean
	Private mTipoBanco As Short
	'**************************************************************************
	
	'% VARIAVEIS DAS PROPRIEDADES DA CLASSE ***********************************
	Private mCodEmpresa As String
	Private mCodPessoa As Integer
	Private mCodEvento As String
	Private mCodCurso As String
	Private mSituacao As Short
	Private mConceito As String
	Private mEscalaConceito As String
	'**************************************************************************
	
	'% VARIAVEIS DAS PROPRIEDADES RELACIONADAS ********************************
	Private mTituloCurso As String
	'**************************************************************************
	
	'% CodEmpresa (R/W): Codigo da empresa do treinamento
	Public Property CodEmpresa() As String
		Get
			
			CodEmpresa = mCodEmpresa
			
		End Get
		Set(ByVal Value As String)
			
			mCodEmpresa = Value
			
		End Set
	End Property
	
	'% CodPessoa (R/W): Codigo da pessoa
	Public Property CodPessoa() As Integer
		Get
			
			CodPessoa = mCodPessoa
			
		End Get
		Set(ByVal Value As Integer)
			
			mCodPessoa = Value
			
		End Set
	End Property
	
	'% CodEvento (R/W): Codigo do evento
	Public Property CodEvento() As String
		Get
			
			CodEvento = mCodEvento
			
		End Get
		Set(ByVal Value As String)
			
			mCodEvento = Value
			
		End Set
	End Property
	
	'% CodCurso (R/W): Codigo do curso
	Public Property CodCurso() As String
		Get
			
			CodCurso = mCodCurso
			
		End Get
		Set(ByVal Value As String)
			
			mCodCurso = Value
			
		End Set
	End Property
	
	'% Situacao (R): Situação do participante (0 a 5)
	Public ReadOnly Property Situacao() As Short
		Get
			
			Situacao = mSituacao
			
		End Get
	End Property
	
	'% Conceito (R): Conceito obtido
	Public ReadOnly Property Conceito() As String
		Get
			
			Conceito = mConceito
			
		End Get
	End Property
	
	'% EscalaConceito (R): Escala do conceito
	Public ReadOnly Property EscalaConceito() As String
		Get
			
			EscalaConceito = mEscalaConceito
			
		End Get
	End Property
	
	'% TituloCurso (R): Título do curso (TRN_CURSO)
	Public ReadOnly Property TituloCurso() As String
		Get
			
			TituloCurso = mTituloCurso
			
		End Get
	End Property
	
	'% BDConexao (R/W): Conexão com banco de dados
	Public Property BDConexao() As ADODB.Connection
		Get
			
			BDConexao = mCnx
			
		End Get
		Set(ByVal Value As ADODB.Connection)
			
			mCnx = Value
			mTotalSet = True
			
		End Set
	End Property
	
	'% Retorno (R): Código de retorno
	Public ReadOnly Property Retorno() As Short
		Get
			
			Retorno = mRetorno
			
		End Get
	End Property
	
	'% TotalSet (W): Indica se monta record set completo (todos os treinamentos
	' da pessoa) ou parcial (o treinamento informado)
	Public WriteOnly Property TotalSet() As Boolean
		Set(ByVal Value As Boolean)
			
			mTotalSet = Value
			
		End Set
	End Property
	
	'% BDClasse (W): Tipo de rdbms
	Public WriteOnly Property BDClasse() As Short
		Set(ByVal Value As Short)
			
			mTipoBanco = Value
			
		End Set
	End Property
	
	'% MontaSet: Monta record set dos treinamentos da pessoa
	Public Sub MontaSet()
		
		Dim sSQLB As String
		
		On Error GoTo Erro_MontaSet
		
		sSQLB = ""
		
		If mCnx Is Nothing Then
			
			Call CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
			
		End If
		
		If mTipoBanco = -1 Then
			
			Call CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
			
		End If
		
		mDset = Nothing
		
		sSQLB = "SELECT P.ptcCodEmpresa, P.ptcCodPessoa, P.ptcCodEvento, P.ptcCodCurso,"
		sSQLB = sSQLB & " P.ptcSituacao, P.ptcConceito, P.ptcEscalaConceito, C.crsTituloCurso"
		sSQLB = sSQLB & " FROM TRN_PARTICIPANTE P LEFT JOIN TRN_CURSO C"
		sSQLB = sSQLB & " ON C.crsCodEmpresa = P.ptcCodEmpresa"
		sSQLB = sSQLB & " AND C.crsCodCurso = P.ptcCodCurso"
		sSQLB = sSQLB & " WHERE "
		sSQLB = sSQLB & " P.ptcCodPessoa = %" & CStr(mCodPessoa)
		If Not mTotalSet Then
			sSQLB = sSQLB & " AND P.ptcCodEmpresa =$[" & mCodEmpresa & "]"
			sSQLB = sSQLB & " AND P.ptcCodEvento =$[" & mCodEvento & "]"
			sSQLB = sSQLB & " AND P.ptcCodCurso =$[" & mCodCurso & "]"
		Else 
			sSQLB = sSQLB & " ORDER BY P.ptcCodEmpresa ASC, P.ptcCodCurso ASC, P.ptcCodEvento ASC"
		End If
		
		With CR77Lib.oSQL
			
			If .CR_Traduz(sSQLB, False) Then
				mDset = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: MontaSet", 0)
				mRetorno = 2
				Exit Sub
			End If
			
		End With 'WITH CR77Lib.oSQL
		
		If mDset.EOF Then
			
			mRetorno = 1
			Exit Sub
			
		End If
		
		Call sMoveDados()
		
		Exit Sub
		
Erro_MontaSet: 
		
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
		mRetorno = 2
		Exit Sub
		
	End Sub
	
	'% sMoveDados: recupera informacoes dos campos da tabela
	Private Sub sMoveDados()
		
		On Error GoTo Erro_sMoveDados
		
		If mDset Is Nothing Then
			
			mRetorno = 1
			Exit Sub
			
		End If
		
		If mDset.EOF Then
			
			mRetorno = 1
			Exit Sub
			
		End If
		
		If IsDBNull(mDset.Fields("ptcCodEmpresa").Value) Then
			mCodEmpresa = ""
		Else
			mCodEmpresa = mDset.Fields("ptcCodEmpresa").Value
		End If
		
		If IsDBNull(mDset.Fields("ptcCodPessoa").Value) Then
			mCodPessoa = 0
		Else
			mCodPessoa = mDset.Fields("ptcCodPessoa").Value
		End If
		
		If IsDBNull(mDset.Fields("ptcCodEvento").Value) Then
			mCodEvento = ""
		Else
			mCodEvento = mDset.Fields("ptcCodEvento").Value
		End If
		
		If IsDBNull(mDset.Fields("ptcCodCurso").Value) Then
			mCodCurso = ""
		Else
			mCodCurso = mDset.Fields("ptcCodCurso").Value
		End If
		
		If IsDBNull(mDset.Fields("ptcSituacao").Value) Then
			mSituacao = -1
		Else
			mSituacao = mDset.Fields("ptcSituacao").Value
		End If
		
		If IsDBNull(mDset.Fields("ptcConceito").Value) Then
			mConceito = ""
		Else
			mConceito = mDset.Fields("ptcConceito").Value
		End If
		
		If IsDBNull(mDset.Fields("ptcEscalaConceito").Value) Then
			mEscalaConceito = ""
		Else
			mEscalaConceito = mDset.Fields("ptcEscalaConceito").Value
		End If
		
		If IsDBNull(mDset.Fields("crsTituloCurso").Value) Then
			mTituloCurso = ""
		Else
			mTituloCurso = mDset.Fields("crsTituloCurso").Value
		End If
		
		mRetorno = 0
		
		Exit Sub
		
Erro_sMoveDados: 
		
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
		mRetorno = 2
		
	End Sub
	
	'% Exclui: Exclui a participação da pessoa no evento/curso informado
	Public Sub Exclui()
		
		Dim sSQLB As String
		
		On Error GoTo Erro_Exclui
		
		If mCnx Is Nothing Then
			
			Call CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: Exclui", 1)
			mRetorno = 2
			Exit Sub
			
		End If
		
		sSQLB = "DELETE FROM TRN_PARTICIPANTE"
		sSQLB = sSQLB & " WHERE "
		sSQLB = sSQLB & " ptcCodEmpresa =$[" & mCodEmpresa & "]"
		sSQLB = sSQLB & " AND ptcCodPessoa = %" & CStr(mCodPessoa)
		sSQLB = sSQLB & " AND ptcCodEvento =$[" & mCodEvento & "]"
		sSQLB = sSQLB & " AND ptcCodCurso =$[" & mCodCurso & "]"
		
		With CR77Lib.oSQL
			
			If .CR_Traduz(sSQLB, False) Then
				mCnx.Execute(.CR_SQLGerado, , ADODB.ExecuteOptionEnum.adOptionUnspecified)
			Else
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Exclui", 0)
				mRetorno = 2
				Exit Sub
			End If
			
		End With 'WITH CR77Lib.oSQL
		
		mRetorno = 0
		
		Exit Sub
		
Erro_Exclui: 
		
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
		mRetorno = 2
		
	End Sub
	
	'% LeProximo: Le a proxima linha do set
	Public Sub LeProximo()
		
		On Error Resume Next
		
		If mDset Is Nothing Then
			
			mRetorno = 1
			Exit Sub
			
		End If
		
		mDset.MoveNext()
		
		If mDset.EOF Then
			
			mRetorno = 1
			Exit Sub
			
		End If
		
		Call sMoveDados()
		
	End Sub
	
	Private Sub Class_Initialize_VB6()
		
	End Sub
	
	Private Sub Class_Terminate_VB6()
		
		On Error Resume Next
		
		mDset = Nothing
		mCnx = Nothing
		
	End Sub
	
	Public Sub New()
		MyBase.New()
		
		mCnx = Nothing
		mDset = Nothing
		mTipoBanco = -1
		
		mCodEmpresa = ""
		mCodEvento = ""
		mCodCurso = ""
		mConceito = ""
		mEscalaConceito = ""
		mTituloCurso = ""
		
		Class_Initialize_VB6()
	End Sub
	Public Overloads Sub Dispose() Implements IDisposable.Dispose
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub
	Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
End Class
