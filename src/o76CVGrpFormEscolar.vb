Option Strict Off
Option Explicit On

Imports ADODB
Class o76CVGrpFormEscolar
	Implements IDisposable
	
	'--------------------------------------------------------------------------------
	' VB Class Module
	' Visao Componente: Grupos de Formacao Escolar
	' Visao Tabela:     CRL_GRUPO_FE
	'--------------------------------------------------------------------------------
	' Busca Chave:      {gcfCodGrupo}
	' MontaSet:         *
	'--------------------------------------------------------------------------------
	
	'Constantes
	Private Const ctObj As String = "o76CVGrpFormEscolar"
	
	'Variaveis internas
	Private mChaveExiste As Boolean
	''' <summary>
	''' Set only by a BuscaChave call that completes its query. Salva refuses to run until this is
	''' True, so BuscaChave must come first.
	''' </summary>
	Private mBuscaChave As Boolean
	Private mCnx As ADODB.Connection
	Private mDset As ADODB.Recordset
	''' <summary>
	''' Status of the last MontaSet, Salva, Exclui, sMoveDados or LeProximo call: 0 means success, 1
	''' means no row or end of rows, and 2 means an error that was already shown through
	''' CR_ExibeErros. BuscaChave does not change it.
	''' </summary>
	Private mRetorno As Short
	''' <summary>
	''' True makes MontaSet read the whole table ordered by gcfCodGrupo. False makes it read only
	''' the row whose key is in CodGrupo.
	''' </summary>
	Private mTotalSet As Boolean
	Private mOrdemSet As Short
	''' <summary>
	''' Starts at -1 in Class_Initialize_VB6. MontaSet and BuscaChave stop with error 1020 while it
	''' is still -1, so BDClasse must be assigned first.
	''' </summary>
	Private mTipoBanco As Short
	
	'campos da tabela
	Private mgcfCodGrupo As String
	Private mgcfDenominacao As String
	Private mgcgReserva As String
	Private mgcfCodNivel As String
	
	'Interfaces com o mundo externo
	Public Property CodGrupo() As String
		Get 
			CodGrupo = mgcfCodGrupo
		End Get
		Set (value As String)
			mgcfCodGrupo = value
		End Set
	End Property
	
	Public Property Denominacao() As String
		Get 
			Denominacao = mgcfDenominacao
		End Get
		Set (value As String)
			mgcfDenominacao = value
		End Set
	End Property
	
	Public Property Reserva() As String
		Get 
			Reserva = mgcgReserva
		End Get
		Set (value As String)
			mgcgReserva = value
		End Set
	End Property
	
	Public Property CodNivel() As String
		Get 
			CodNivel = mgcfCodNivel
		End Get
		Set (value As String)
			mgcfCodNivel = value
		End Set
	End Property
	
	Public Property BDConexao() As ADODB.Connection
		Get 
			BDConexao = mCnx
		End Get
		Set (value As ADODB.Connection)
			' Assigning a connection also switches the object to whole-table mode. To read a
			' single key, set TotalSet to False after BDConexao, not before.
			mCnx = New ADODB.Connection
			mCnx = value
			mTotalSet = True
		End Set
	End Property
	
	Public ReadOnly Property Retorno() As Short
		Get 
			Retorno = mRetorno
		End Get
	End Property
	
	Public WriteOnly Property TotalSet() As Boolean
		Set (value As Boolean)
			mTotalSet = value
		End Set
	End Property
	
	Public WriteOnly Property BDClasse() As Short
		Set (value As Short)
			mTipoBanco = value
		End Set
	End Property
	
	Public WriteOnly Property OrdemSet() As Short
		Set (value As Short)
			mOrdemSet = value
		End Set
	End Property
	
	'Implementações dos Métodos
	
	Public Sub MontaSet()
		
		On Error GoTo MontaSet_Err
		
		Dim lvcSQL As String
		Dim vRet As Short
		
		lvcSQL = ""
		' Each guard reports through CR_ExibeErros and sets Retorno to 2. In that case neither the
		' recordset nor the fields are touched.
		If mCnx Is Nothing Then
			vRet = CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If
		If mTipoBanco = - 1 Then
			vRet = CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		' Any recordset left from an earlier MontaSet is closed before a new one replaces it. This
		' means a second MontaSet restarts the LeProximo walk from the first row.
		If Not mDset Is Nothing Then
			If mDset.State <> ObjectStateEnum.adStateClosed Then mDset.Close()
		End If
		mDset = Nothing
		mDset = New ADODB.Recordset
		
		lvcSQL = "SELECT * FROM CRL_GRUPO_FE"
		If Not mTotalSet Then
			lvcSQL = lvcSQL & " WHERE "
			lvcSQL = lvcSQL & " gcfCodGrupo =$[" & mgcfCodGrupo & "]"
		Else
			lvcSQL = lvcSQL & " ORDER BY gcfCodGrupo ASC"
		End If
		
		With CR77Lib.oSQL
			' The statement with its $[...] markers goes to CR77Lib.oSQL.CR_Traduz. Only the text
			' it returns in CR_SQLGerado is executed, so every query in this class passes through
			' that step.
			If .CR_Traduz(lvcSQL, False) Then
				mDset = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				vRet = CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: MontaSet", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
		
		' On an empty result, Retorno becomes 1 and the four fields keep their earlier values.
		' Otherwise the first row is copied into them.
		If mDset.EOF Then
			mRetorno = 1
			Exit Sub
		End If
		
		Call sMoveDados()
		
MontaSet_Exit: 
		
		Exit Sub
		
MontaSet_Err: 
		vRet = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
		mRetorno = 2
		GoTo MontaSet_Exit
		
	End Sub
	
	''' <summary>
	''' Returns True when a row with the current CodGrupo exists. It also records that answer in
	''' mChaveExiste for Salva. The lookup uses its own recordset, so a MontaSet walk in progress is
	''' left intact.
	''' </summary>
	Public Function BuscaChave() As Boolean
		
		On Error GoTo BuscaChave_Err
		
		Dim lvcSQL As String
		Dim lvDset As ADODB.Recordset
		Dim vRet As Short
		
		lvcSQL = ""
		mBuscaChave = False
		BuscaChave = False
		If mCnx Is Nothing Then
			vRet = CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
			Exit Function
		End If
		If mTipoBanco = - 1 Then
			vRet = CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
			Exit Function
		End If
		
		lvcSQL = "SELECT * FROM CRL_GRUPO_FE"
		lvcSQL = lvcSQL & " WHERE "
		lvcSQL = lvcSQL & " gcfCodGrupo =$[" & mgcfCodGrupo & "]"
		
		With CR77Lib.oSQL
			If .CR_Traduz(lvcSQL, False) Then
				lvDset = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				vRet = CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: BuscaChave", 0)
				' A translation failure skips setting mBuscaChave, which leaves it False. Salva
				' will therefore keep refusing to run.
				GoTo BuscaChave_Fim
			End If
		End With
		
		If lvDset.EOF Then
			mChaveExiste = False
			BuscaChave = False
		Else
			mChaveExiste = True
			BuscaChave = True
		End If
		
		mBuscaChave = True
		
BuscaChave_Fim: 
		' Both the normal path and the error path through Resume reach this cleanup, so the local
		' recordset is closed in every case.
		If Not lvDset Is Nothing Then
			If lvDset.State <> ObjectStateEnum.adStateClosed Then lvDset.Close()
		End If
		lvDset = Nothing
		
		Exit Function
		
BuscaChave_Err: 
		vRet = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
		mBuscaChave = False
		BuscaChave = False
		
		Resume BuscaChave_Fim
		
	End Function
	
	''' <summary>
	''' pModo 1 asks for an INSERT and any other value asks for an UPDATE. The request must agree
	''' with the last BuscaChave result. For example, if the key was found, Salva(0) updates and
	''' Salva(1) reports error 15. If the key was absent, Salva(1) inserts and Salva(2) reports
	''' error 45.
	''' </summary>
	Public Sub Salva(pModo As Short)
		
		On Error GoTo Salva_Err
		
		Dim lvcSQL As String
		Dim mModo As Short
		Dim vRet As Short
		
		lvcSQL = ""
		
		' Neither flag is reset in this method. The result of the last BuscaChave therefore
		' governs every later Salva until BuscaChave runs again.
		If Not mBuscaChave Then
			vRet = CR77Lib.oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		If Not mChaveExiste Then
			If pModo = 1 Then
				mModo = 1
			Else
				vRet = CR77Lib.oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
			End If
		Else
			If pModo <> 1 Then
				mModo = 0
			Else
				vRet = CR77Lib.oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
			End If
		End If
		
Salva_Tenta: 
		If mModo = 1 Then
			lvcSQL = "INSERT INTO CRL_GRUPO_FE("
			lvcSQL = lvcSQL & "gcfCodGrupo,"
			lvcSQL = lvcSQL & "gcfDenominacao,"
			lvcSQL = lvcSQL & "gcgReserva,"
			lvcSQL = lvcSQL & "gcfCodNivel)"
			lvcSQL = lvcSQL & " VALUES ("
			lvcSQL = lvcSQL & "$[" & mgcfCodGrupo & "],"
			lvcSQL = lvcSQL & "$[" & mgcfDenominacao & "],"
			lvcSQL = lvcSQL & "$[" & mgcgReserva & "],"
			lvcSQL = lvcSQL & "$[" & mgcfCodNivel & "])"
		Else
			' The key column is not in the SET list, so an update never changes gcfCodGrupo. It
			' only selects the row.
			lvcSQL = "UPDATE CRL_GRUPO_FE SET "
			lvcSQL = lvcSQL & "gcfDenominacao =$[" & mgcfDenominacao & "],"
			lvcSQL = lvcSQL & "gcgReserva =$[" & mgcgReserva & "],"
			lvcSQL = lvcSQL & "gcfCodNivel =$[" & mgcfCodNivel & "]"
			lvcSQL = lvcSQL & " WHERE "
			lvcSQL = lvcSQL & " gcfCodGrupo =$[" & mgcfCodGrupo & "]"
		End If
		
		With CR77Lib.oSQL
			If Not .CR_Traduz(lvcSQL, False) Then
				vRet = CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
			End If
			
			mCnx.Execute(.CR_SQLGerado, ,  - 1)
		End With
		
		mRetorno = 0
		
Salva_Exit: 
		Exit Sub
		
Salva_Err: 
		' When CR_ExibeErros returns 4, control goes back to Salva_Tenta and the statement is
		' rebuilt from the current fields and run again. Any other answer ends the call with
		' Retorno 2.
		Select Case CShort(CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0))
			Case 4
				Resume Salva_Tenta
		End Select
		mRetorno = 2
		Resume Salva_Exit
		
	End Sub
	
	''' <summary>
	''' Copies the current row of mDset into the four fields. A database NULL becomes an empty
	''' string, so the properties never return DBNull.
	''' </summary>
	Private Sub sMoveDados()
		
		On Error GoTo MoveDados_Err
		
		Dim vRet As Short
		
		If mDset Is Nothing Then
			mRetorno = 1
			Exit Sub
		End If
		If mDset.EOF Then
			mRetorno = 1
			Exit Sub
		End If
		
		If IsDBNull(mDset.Fields("gcfCodGrupo").Value) Then
			mgcfCodGrupo = ""
		Else
			mgcfCodGrupo = mDset.Fields("gcfCodGrupo").Value
		End If
		
		If IsDBNull(mDset.Fields("gcfDenominacao").Value) Then
			mgcfDenominacao = ""
		Else
			mgcfDenominacao = mDset.Fields("gcfDenominacao").Value
		End If
		
		If IsDBNull(mDset.Fields("gcgReserva").Value) Then
			mgcgReserva = ""
		Else
			mgcgReserva = mDset.Fields("gcgReserva").Value
		End If
		
		If IsDBNull(mDset.Fields("gcfCodNivel").Value) Then
			mgcfCodNivel = ""
		Else
			mgcfCodNivel = mDset.Fields("gcfCodNivel").Value
		End If
		
		mRetorno = 0
		
MoveDados_Exit: 
		
		Exit Sub
		
MoveDados_Err: 
		vRet = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
		mRetorno = 2
		GoTo MoveDados_Exit
		
	End Sub
	
	''' <summary>
	''' Deletes the row whose key is the current CodGrupo. It does not check the connection,
	''' BDClasse or a prior BuscaChave. A missing connection therefore surfaces only through
	''' Exclui_Err as Retorno 2.
	''' </summary>
	Public Sub Exclui()
		
		On Error GoTo Exclui_Err
		
		Dim lvcSQL As String
		Dim vRet As Short
		
		lvcSQL = "DELETE FROM CRL_GRUPO_FE"
		lvcSQL = lvcSQL & " WHERE "
		lvcSQL = lvcSQL & " gcfCodGrupo =$[" & mgcfCodGrupo & "]"
		
		With CR77Lib.oSQL
			If .CR_Traduz(lvcSQL, False) Then
				mCnx.Execute(.CR_SQLGerado, ,  - 1)
			Else
				vRet = CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Exclui", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
		
		mRetorno = 0
		
Exclui_Exit: 
		
		Exit Sub
		
Exclui_Err: 
		vRet = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
		mRetorno = 2
		GoTo Exclui_Exit
		
	End Sub
	
	Public Sub LeProximo()
		
		' Resume Next lets the Err.Number test below catch a failed MoveNext. A failure there sets
		' Retorno to 2 and leaves the fields at the previous row.
		On Error Resume Next
		
		If mDset Is Nothing Then
			mRetorno = 1
		Else
			mDset.MoveNext()
			If Err.Number <> 0 Then
				mRetorno = 2
			ElseIf mDset.EOF Then
				mRetorno = 1
			Else
				Call sMoveDados()
			End If
		End If
		
	End Sub

    Private Sub Class_Initialize_VB6()
        mChaveExiste = False
        mBuscaChave = False

        mCnx = Nothing
        mDset = Nothing

        ' -1 marks the database type as not yet chosen. This is what the guards in MontaSet and
        ' BuscaChave test for.
        mTipoBanco = - 1

        mgcfCodGrupo = ""
        mgcfDenominacao = ""
        mgcgReserva = ""
        mgcfCodNivel = ""
    End Sub


    ''' <summary>
    ''' The connection reference is only dropped here, not closed, so the connection stays under the
    ''' control of whoever passed it in. Repeated calls do no harm because of Resume Next and the
    ''' Nothing check.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        If Not mDset Is Nothing Then
            If mDset.State <> ObjectStateEnum.adStateClosed Then mDset.Close()
        End If
        mDset = Nothing
        mCnx = Nothing
    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Dispose releases the recordset through Class_Terminate_VB6. No finalizer is declared, so
    ''' SuppressFinalize has no extra effect here.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose (True)
        GC.SuppressFinalize (Me)
    End Sub

    Protected Overridable Sub Dispose(disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class
