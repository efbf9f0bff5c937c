Option Strict Off
Option Explicit On

'#########################################################################
'DESCRICAO TABELA CURSOS DE TREINAMENTO
'NOME DA TABELA         : TRN_CURSO
'CHAVE DA TABELA
'CAMPO                TIPO
'crsCodEmpresa         Text         (10)
'crsCodCurso           Text         (10)
'CAMPOS DA TABELA
'crsTituloCurso        Text         (70)
'crsCargaHoraria       Decimal      (7,2)
'crsCodArea            Text         (10)   (caracteristica AREA)
'#########################################################################
Class o76TrnCursos
	Implements IDisposable
	
	
	
	'% TRATAMENTO DE ERROS DA CLASSE ******************************************
	Private Const ctObj As String = "o76TrnCursos"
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
	Private mCodCurso As String
	Private mTituloCurso As String
	Private mCargaHoraria As Double
	Private mArea As String
	'**************************************************************************
	
	'% CodEmpresa (R/W): Codigo da empresa dos cursos
	Public Property CodEmpresa() As String
		Get
			
			CodEmpresa = mCodEmpresa
			
		End Get
		Set(ByVal Value As String)
			
			mCodEmpresa = Value
			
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
	
	'% TituloCurso (R): Título do curso
	Public ReadOnly Property TituloCurso() As String
		Get
			
			TituloCurso = mTituloCurso
			
		End Get
	End Property
	
	'% CargaHoraria (R): Carga horária do curso (horas)
	Public ReadOnly Property CargaHoraria() As Double
		Get
			
			CargaHoraria = mCargaHoraria
			
		End Get
	End Property
	
	'% Area (R): Codigo da área do curso (caracteristica AREA)
	Public ReadOnly Property Area() As String
		Get
			
			Area = mArea
			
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
	
	'% TotalSet (W): Indica se monta record set completo (cursos da empresa) ou
	' parcial (o curso informado)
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
	
	'% MontaSet: Monta record set dos cursos da empresa
	'  pOrdem    : ordem do set completo (0 = código, 1 = título)
	'  pCondicao : condição adicional (SQL) ou "" para nenhuma
	Public Sub MontaSet(ByVal pOrdem As Short, ByVal pCondicao As String)
		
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
		
		sSQLB = "SELECT * FROM TRN_CURSO"
		sSQLB = sSQLB & " WHERE "
		sSQLB = sSQLB & " crsCodEmpresa =$[" & mCodEmpresa & "]"
		If Not mTotalSet Then
			sSQLB = sSQLB & " AND crsCodCurso =$[" & mCodCurso & "]"
		End If
		If Trim(pCondicao) <> "" Then
			sSQLB = sSQLB & " AND (" & pCondicao & ")"
		End If
		If mTotalSet Then
			If pOrdem = 1 Then
				sSQLB = sSQLB & " ORDER BY crsTituloCurso ASC"
			Else
				sSQLB = sSQLB & " ORDER BY crsCodCurso ASC"
			End If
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
		
		If IsDBNull(mDset.Fields("crsCodEmpresa").Value) Then
			mCodEmpresa = ""
		Else
			mCodEmpresa = mDset.Fields("crsCodEmpresa").Value
		End If
		
		If IsDBNull(mDset.Fields("crsCodCurso").Value) Then
			mCodCurso = ""
		Else
			mCodCurso = mDset.Fields("crsCodCurso").Value
		End If
		
		If IsDBNull(mDset.Fields("crsTituloCurso").Value) Then
			mTituloCurso = ""
		Else
			mTituloCurso = mDset.Fields("crsTituloCurso").Value
		End If
		
		If IsDBNull(mDset.Fields("crsCargaHoraria").Value) Then
			mCargaHoraria = 0
		Else
			mCargaHoraria = CDbl(mDset.Fields("crsCargaHoraria").Value)
		End If
		
		If IsDBNull(mDset.Fields("crsCodArea").Value) Then
			mArea = ""
		Else
			mArea = mDset.Fields("crsCodArea").Value
		End If
		
		mRetorno = 0
		
		Exit Sub
		
Erro_sMoveDados: 
		
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
		mRetorno = 2
		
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
		mCodCurso = ""
		mTituloCurso = ""
		mArea = ""
		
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
