Option Strict Off
Option Explicit On

'#########################################################################
'DESCRICAO TABELA EVENTOS DE TREINAMENTO (turmas de um curso)
'NOME DA TABELA         : TRN_EVENTO
'CHAVE DA TABELA
'CAMPO                TIPO
'eveCodEmpresa         Text         (10)
'eveCodEvento          Text         (10)
'CAMPOS DA TABELA
'eveCodCurso           Text         (10)   (TRN_CURSO.crsCodCurso)
'eveTituloEvento       Text         (70)
'eveDataInicio         Date
'eveDataTermino        Date
'eveCidade             Text         (30)
'eveEstado             Text         (2)
'evePais               Text         (20)
'#########################################################################
Class o76TrnEventos
	Implements IDisposable
	
	
	
	'% TRATAMENTO DE ERROS DA CLASSE ******************************************
	Private Const ctObj As String = "o76TrnEventos"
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
	Private mCodEvento As String
	Private mCodCurso As String
	Private mTituloEvento As String
	Private mDataInicio As String
	Private mDataTermino As String
	Private mCidade As String
	Private mEstado As String
	Private mPais As String
	'**************************************************************************
	
	'% CodEmpresa (R/W): Codigo da empresa dos eventos
	Public Property CodEmpresa() As String
		Get
			
			CodEmpresa = mCodEmpresa
			
		End Get
		Set(ByVal Value As String)
			
			mCodEmpresa = Value
			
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
	
	'% CodCurso (R/W): Codigo do curso do evento
	Public Property CodCurso() As String
		Get
			
			CodCurso = mCodCurso
			
		End Get
		Set(ByVal Value As String)
			
			mCodCurso = Value
			
		End Set
	End Property
	
	'% TituloEvento (R): Título do evento
	Public ReadOnly Property TituloEvento() As String
		Get
			
			TituloEvento = mTituloEvento
			
		End Get
	End Property
	
	'% DataInicio (R): Data de início (dd/mm/aaaa)
	Public ReadOnly Property DataInicio() As String
		Get
			
			DataInicio = mDataInicio
			
		End Get
	End Property
	
	'% DataTermino (R): Data de término (dd/mm/aaaa)
	Public ReadOnly Property DataTermino() As String
		Get
			
			DataTermino = mDataTermino
			
		End Get
	End Property
	
	'% Cidade (R): Cidade do evento
	Public ReadOnly Property Cidade() As String
		Get
			
			Cidade = mCidade
			
		End Get
	End Property
	
	'% Estado (R): Estado (UF) do evento
	Public ReadOnly Property Estado() As String
		Get
			
			Estado = mEstado
			
		End Get
	End Property
	
	'% Pais (R): País do evento
	Public ReadOnly Property Pais() As String
		Get
			
			Pais = mPais
			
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
	
	'% TotalSet (W): Indica se monta record set completo (eventos do curso) ou
	' parcial (o evento informado)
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
	
	'% MontaSet: Monta record set dos eventos do curso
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
		
		sSQLB = "SELECT * FROM TRN_EVENTO"
		sSQLB = sSQLB & " WHERE "
		sSQLB = sSQLB & " eveCodEmpresa =$[" & mCodEmpresa & "]"
		sSQLB = sSQLB & " AND eveCodCurso =$[" & mCodCurso & "]"
		If Not mTotalSet Then
			sSQLB = sSQLB & " AND eveCodEvento =$[" & mCodEvento & "]"
		Else 
			sSQLB = sSQLB & " ORDER BY eveDataInicio ASC, eveCodEvento ASC"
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
		
		If IsDBNull(mDset.Fields("eveCodEmpresa").Value) Then
			mCodEmpresa = ""
		Else
			mCodEmpresa = mDset.Fields("eveCodEmpresa").Value
		End If
		
		If IsDBNull(mDset.Fields("eveCodEvento").Value) Then
			mCodEvento = ""
		Else
			mCodEvento = mDset.Fields("eveCodEvento").Value
		End If
		
		If IsDBNull(mDset.Fields("eveCodCurso").Value) Then
			mCodCurso = ""
		Else
			mCodCurso = mDset.Fields("eveCodCurso").Value
		End If
		
		If IsDBNull(mDset.Fields("eveTituloEvento").Value) Then
			mTituloEvento = ""
		Else
			mTituloEvento = mDset.Fields("eveTituloEvento").Value
		End If
		
		If IsDBNull(mDset.Fields("eveDataInicio").Value) Then
			mDataInicio = ""
		Else
			mDataInicio = Format(CDate(mDset.Fields("eveDataInicio").Value), "dd/MM/yyyy")
		End If
		
		If IsDBNull(mDset.Fields("eveDataTermino").Value) Then
			mDataTermino = ""
		Else
			mDataTermino = Format(CDate(mDset.Fields("eveDataTermino").Value), "dd/MM/yyyy")
		End If
		
		If IsDBNull(mDset.Fields("eveCidade").Value) Then
			mCidade = ""
		Else
			mCidade = mDset.Fields("eveCidade").Value
		End If
		
		If IsDBNull(mDset.Fields("eveEstado").Value) Then
			mEstado = ""
		Else
			mEstado = mDset.Fields("eveEstado").Value
		End If
		
		If IsDBNull(mDset.Fields("evePais").Value) Then
			mPais = ""
		Else
			mPais = mDset.Fields("evePais").Value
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
		mCodEvento = ""
		mCodCurso = ""
		mTituloEvento = ""
		mDataInicio = ""
		mDataTermino = ""
		mCidade = ""
		mEstado = ""
		mPais = ""
		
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
