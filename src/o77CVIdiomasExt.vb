' Reads and writes rows of the CRL_IDIOMA table for one person, keyed by CodPessoa and
' NroSequencial, over an ADODB connection supplied by the caller. Public properties hold the
' column values. MontaSet loads one row, or in total mode every row of the person ordered by
' sequence, and copies the current row into the fields through sMoveDados; LeProximo then walks
' the remaining rows. Salva needs BuscaChave to run first, because it chooses between INSERT and
' UPDATE from the flags BuscaChave leaves. Every statement is built with marker prefixes and
' passed through oSQL.CR_Traduz, and only the generated text is executed. Methods that set Retorno
' use 0 for success, 1 for no row and 2 for failure.
Option Strict Off
Option Explicit On

Imports ADODB
Imports CRSql80.CRSql
Imports VBLibrary.VB6Methods
Friend Class o77CVIdiomasExt
	Implements System.IDisposable
	
	Private Const ctObj As String = "o77CVIdiomas"
	
	''' <summary>
	''' mBuscaChave records that BuscaChave finished its query, and mChaveExiste records whether
	''' that query found the key. Salva refuses to run without the first and picks INSERT or UPDATE
	''' from the second.
	''' </summary>
	Private mChaveExiste As Boolean
	Private mBuscaChave As Boolean
	
	Private mCnx As Connection
	
	''' <summary>
	''' Recordset opened by MontaSet and kept open so LeProximo can advance it; its current row is
	''' what sMoveDados copies.
	''' </summary>
	Private mDset As Recordset
	
	''' <summary>
	''' Status of the last MontaSet, LeProximo, sMoveDados, Salva or Exclui call: 0 success, 1 no
	''' row at the cursor, 2 error.
	''' </summary>
	Private mRetorno As Short
	''' <summary>
	''' When True, MontaSet selects every row of the person instead of only the row matching
	''' NroSequencial.
	''' </summary>
	Private mTotalSet As Boolean
	
	Private mOrdemSet As Short
	
	''' <summary>
	''' Starts at -1 in New, which means unset; MontaSet and BuscaChave stop with error 1020 until
	''' BDClasse gives it another value.
	''' </summary>
	Private mTipoBanco As Short
	
	Private mCodPessoa As Integer
	Private mNroSequencial As Short
	Private mCodIdioma As String
	Private mNivel As Short
	Private mCertificacao As String
	Private mPontuacao As Integer
	Private mClassificacao As String
	Private mDTExpiracao As String
	Private mObs1 As String
	Private mObs2 As String
	Private mObs3 As String
	Private mObs4 As String
	
	Public Property CodPessoa() As Integer
        Get
            CodPessoa = mCodPessoa
        End Get

        Set(ByVal Value As Integer)
            mCodPessoa = Value
        End Set
	End Property
	
	Public Property NroSequencial() As Short
        Get
            NroSequencial = mNroSequencial
        End Get

        Set(ByVal Value As Short)
            mNroSequencial = Value
        End Set
	End Property
	
	Public Property CodIdioma() As String
        Get
            CodIdioma = mCodIdioma
        End Get

        Set(ByVal Value As String)
            mCodIdioma = Value
        End Set
	End Property
	
	Public Property Nivel() As Short
        Get
            Nivel = mNivel
        End Get

        Set(ByVal Value As Short)
            mNivel = Value
        End Set
	End Property
	
	Public Property Certificacao() As String
        Get
            Certificacao = mCertificacao
        End Get

        Set(ByVal Value As String)
            mCertificacao = Value
        End Set
	End Property
	
	Public Property Pontuacao() As Integer
        Get
            Pontuacao = mPontuacao
        End Get

        Set(ByVal Value As Integer)
            mPontuacao = Value
        End Set
	End Property
	
	Public Property Classificacao() As String
        Get
            Classificacao = mClassificacao
        End Get

        Set(ByVal Value As String)
            mClassificacao = Value
        End Set
	End Property
	
	Public Property DTExpiracao() As String
        Get
            DTExpiracao = mDTExpiracao
        End Get

        Set(ByVal Value As String)
            mDTExpiracao = Value
        End Set
	End Property
	
	Public Property Obs1() As String
        Get
            Obs1 = mObs1
        End Get

        Set(ByVal Value As String)
            mObs1 = Value
        End Set
	End Property
	
	Public Property Obs2() As String
        Get
            Obs2 = mObs2
        End Get

        Set(ByVal Value As String)
            mObs2 = Value
        End Set
	End Property
	
	Public Property Obs3() As String
        Get
            Obs3 = mObs3
        End Get

        Set(ByVal Value As String)
            mObs3 = Value
        End Set
	End Property
	
	Public Property Obs4() As String
        Get
            Obs4 = mObs4
        End Get

        Set(ByVal Value As String)
            mObs4 = Value
        End Set
	End Property
	
	Public Property BDConexao() As Connection
        Get
            BDConexao = mCnx
        End Get

        Set(ByVal Value As Connection)
            mCnx = New Connection
            ' Assigning a connection also turns total mode on, so a caller wanting a single-row
            ' MontaSet must set TotalSet to False after setting BDConexao.
            mCnx = Value
            mTotalSet = True
        End Set
	End Property
	
	Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mRetorno
        End Get
	End Property
	
	Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal Value As Boolean)
            mTotalSet = Value
        End Set
	End Property

    Public WriteOnly Property BDClasse() As Short
        Set(ByVal Value As Short)
            mTipoBanco = Value
        End Set
    End Property

    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal Value As Short)
            mOrdemSet = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns the highest NroSequencial stored for pCodPess plus one. For stored sequences 1, 2
    ''' and 5, MAX gives 5 and the result is 6. When the person has no rows, MAX yields NULL and the
    ''' result is 1. Only the argument is used here, not the CodPessoa property.
    ''' </summary>
    Public Function BuscaProxRegistro(ByVal pCodPess As Integer) As Short
        'Descrição: Busca o próximo número de Sequência que pode ser usado para inclusão de registros.
        Const ProcName As String = "Método: BuscaProxRegistro"
        On Error GoTo Trata_Erro

        Dim sSQL As String
        Dim Rst As Recordset

        ' -1 stays as the result on every early exit and after the error handler, so callers can
        ' tell failure from a valid sequence number.
        BuscaProxRegistro = -1

        sSQL = "SELECT MAX(NroSequencial) as M FROM CRL_IDIOMA"

        sSQL = sSQL & " WHERE CodPessoa = %" & pCodPess

        If oSQL.CR_Traduz(sSQL, False) Then
            Rst = mCnx.Execute(oSQL.CR_SQLGerado, , 0)
        Else
            Call oErr.CR_ExibeErros(1019, oSQL.CR_MsgErro & vbNewLine & oSQL.CR_SQLGerado, 16, ProcName, 0)
            Exit Function
        End If

        If Rst.EOF Then
            BuscaProxRegistro = 1
        Else
            If IsDBNull(Rst.Fields("M").Value) Then
                BuscaProxRegistro = 1
            Else
                BuscaProxRegistro = Rst.Fields("M").Value + 1
            End If
        End If

Trata_Saida:
        Rst = Nothing
        Exit Function

Trata_Erro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, ProcName, 0)
        Resume Trata_Saida
    End Function

    ''' <summary>
    ''' Loads data for CodPessoa. With total mode off, only the row at NroSequencial is selected;
    ''' with it on, all of the person's rows come back ascending by NroSequencial, and the first one
    ''' is copied into the properties. Retorno is 1 when nothing matches and 2 on failure; on
    ''' success, sMoveDados sets it.
    ''' </summary>
    Public Sub MontaSet()
        Const ProcName As String = "Método: MontaSet"
        On Error GoTo Trata_Erro

        Dim sSQL As String

        If mCnx Is Nothing Then
            Call oErr.CR_ExibeErros(1002, "", 16, ProcName, 1)
            mRetorno = 2
            Exit Sub
        End If

        If mTipoBanco = -1 Then
            Call oErr.CR_ExibeErros(1020, "", 16, ProcName, 1)
            mRetorno = 2
            Exit Sub
        End If

        ' Any recordset left by an earlier call is closed and dropped first, so LeProximo can only
        ' walk the new result.
        If Not mDset Is Nothing Then
            If mDset.State = ObjectStateEnum.adStateOpen Then mDset.Close()
        End If
        mDset = Nothing
        mDset = New Recordset

        sSQL = "SELECT * FROM CRL_IDIOMA"
        sSQL = sSQL & " WHERE "
        sSQL = sSQL & " CodPessoa = %" & mCodPessoa
        ' The ORDER BY used in total mode is what makes LeProximo visit rows in sequence order.
        If Not mTotalSet Then
            sSQL = sSQL & " AND NroSequencial = %" & mNroSequencial
        Else
            sSQL = sSQL & " ORDER BY NroSequencial ASC"
        End If

        If oSQL.CR_Traduz(sSQL, False) Then
            mDset = mCnx.Execute(oSQL.CR_SQLGerado, , 0)
        Else
            Call oErr.CR_ExibeErros(1019, oSQL.CR_MsgErro & vbNewLine & oSQL.CR_SQLGerado, 16, ProcName, 0)
            mRetorno = 2
            Exit Sub
        End If

        If mDset.EOF Then
            mRetorno = 1
            Exit Sub
        End If

        Call sMoveDados()

        Exit Sub

Trata_Erro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, ProcName, 0)
        mRetorno = 2

    End Sub

    ''' <summary>
    ''' Checks whether a row with the current CodPessoa and NroSequencial exists and records the
    ''' answer for Salva. It returns False both when the row is absent and on any failure. Only
    ''' mBuscaChave tells these two cases apart, since it becomes True only after the query has run.
    ''' </summary>
    Public Function BuscaChave() As Boolean
        Const ProcName As String = "Método: BuscaChave"
        On Error GoTo Trata_Erro

        Dim sSQL As String
        Dim Rst As Recordset

        mBuscaChave = False
        BuscaChave = False

        If mCnx Is Nothing Then
            Call oErr.CR_ExibeErros(1002, "", 16, ProcName, 1)
            Exit Function
        End If

        If mTipoBanco = -1 Then
            Call oErr.CR_ExibeErros(1020, "", 16, ProcName, 1)
            Exit Function
        End If

        sSQL = "SELECT * FROM CRL_IDIOMA"
        sSQL = sSQL & " WHERE "
        sSQL = sSQL & " CodPessoa = %" & mCodPessoa
        sSQL = sSQL & " AND NroSequencial = %" & mNroSequencial

        If oSQL.CR_Traduz(sSQL, False) Then
            Rst = mCnx.Execute(oSQL.CR_SQLGerado, , 0)
        Else
            Call oErr.CR_ExibeErros(1019, oSQL.CR_MsgErro & vbNewLine & oSQL.CR_SQLGerado, 16, ProcName, 0)
            GoTo Trata_Saida
        End If

        If Rst.EOF Then
            mChaveExiste = False
            BuscaChave = False
        Else
            mChaveExiste = True
            BuscaChave = True
        End If

        mBuscaChave = True

Trata_Saida:
        ' Rst is still Nothing when translation failed, so it is tested before being closed.
        If Not Rst Is Nothing Then
            If Rst.State = ObjectStateEnum.adStateOpen Then Rst.Close()
        End If
        Rst = Nothing
        Exit Function

Trata_Erro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, ProcName, 0)
        mBuscaChave = False
        BuscaChave = False
        Resume Trata_Saida

    End Function

    ''' <summary>
    ''' pModo 1 asks for an insert, and any other value asks for an update. The request must agree
    ''' with the last BuscaChave result. Inserting an existing key reports error 15 and updating a
    ''' missing key reports error 45; both leave Retorno at 2 and do not touch the table.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        Const ProcName As String = "Método: Salva"
        On Error GoTo Trata_Erro

        Dim sSQL As String
        Dim vModoSalva As Short

        If Not mBuscaChave Then
            Call oErr.CR_ExibeErros(1024, "", 16, ProcName, 1)
            mRetorno = 2
            Exit Sub
        End If

        If Not mChaveExiste Then
            If pModo = 1 Then
                vModoSalva = 1
            Else
                Call oErr.CR_ExibeErros(45, "", 16, ProcName, 0)
                mRetorno = 2
                Exit Sub
            End If
        Else
            If pModo <> 1 Then
                vModoSalva = 0
            Else
                Call oErr.CR_ExibeErros(15, "", 16, ProcName, 0)
                mRetorno = 2
                Exit Sub
            End If
        End If

' Retry point. When the error handler gets 4 back from CR_ExibeErros, the statement is rebuilt
' from the current field values and executed again.
ReExecuta:

        If vModoSalva = 1 Then
            sSQL = "INSERT INTO CRL_IDIOMA("

            sSQL = sSQL & "CodPessoa,"
            sSQL = sSQL & "NroSequencial,"
            sSQL = sSQL & "CodIdioma,"
            sSQL = sSQL & "Nivel,"
            sSQL = sSQL & "Certificacao,"
            sSQL = sSQL & "Pontuacao,"
            sSQL = sSQL & "Classificacao,"
            sSQL = sSQL & "DTExpiracao,"
            sSQL = sSQL & "Obs1,"
            sSQL = sSQL & "Obs2,"
            sSQL = sSQL & "Obs3,"
            sSQL = sSQL & "Obs4)"

            sSQL = sSQL & " VALUES ("

            ' Numeric values carry the % marker, text values are wrapped in $[ ], and the date
            ' carries @; CR_Traduz turns these into the final SQL.
            sSQL = sSQL & "%" & mCodPessoa & ","
            sSQL = sSQL & "%" & mNroSequencial & ","
            sSQL = sSQL & "$[" & mCodIdioma & "],"
            sSQL = sSQL & "%" & mNivel & ","
            sSQL = sSQL & "$[" & mCertificacao & "],"
            sSQL = sSQL & "%" & mPontuacao & ","
            sSQL = sSQL & "$[" & mClassificacao & "],"
            ' A blank or whitespace-only date is inserted as NULL. This matches sMoveDados, which
            ' turns a NULL date into an empty string.
            If Trim(mDTExpiracao) = "" Then
                sSQL = sSQL & "NULL,"
            Else
                sSQL = sSQL & "@" & mDTExpiracao & ","
            End If
            sSQL = sSQL & "$[" & mObs1 & "],"
            sSQL = sSQL & "$[" & mObs2 & "],"
            sSQL = sSQL & "$[" & mObs3 & "],"
            sSQL = sSQL & "$[" & mObs4 & "])"

        Else
            sSQL = "UPDATE CRL_IDIOMA SET "

            sSQL = sSQL & "CodIdioma =$[" & mCodIdioma & "],"
            sSQL = sSQL & "Nivel = %" & mNivel & ","
            sSQL = sSQL & "Certificacao =$[" & mCertificacao & "],"
            sSQL = sSQL & "Pontuacao = %" & mPontuacao & ","
            sSQL = sSQL & "Classificacao =$[" & mClassificacao & "],"
            ' The update tests the date with IsDate6 rather than for blank text, so any text
            ' IsDate6 rejects is written as NULL.
            If Not IsDate6(mDTExpiracao) Then
                sSQL = sSQL & "DTExpiracao = NULL,"
            Else
                sSQL = sSQL & "DTExpiracao = @" & mDTExpiracao & ","
            End If
            sSQL = sSQL & "Obs1 =$[" & mObs1 & "],"
            sSQL = sSQL & "Obs2 =$[" & mObs2 & "],"
            sSQL = sSQL & "Obs3 =$[" & mObs3 & "],"
            sSQL = sSQL & "Obs4 =$[" & mObs4 & "]"

            sSQL = sSQL & " WHERE "

            ' The key columns appear only in the WHERE clause, so an update never changes
            ' CodPessoa or NroSequencial.
            sSQL = sSQL & " CodPessoa = %" & mCodPessoa
            sSQL = sSQL & " AND NroSequencial = %" & mNroSequencial
        End If

        If oSQL.CR_Traduz(sSQL, False) Then
            mCnx.Execute(oSQL.CR_SQLGerado)
        Else
            Call oErr.CR_ExibeErros(1019, oSQL.CR_MsgErro & vbNewLine & oSQL.CR_SQLGerado, 16, ProcName, 0)
            mRetorno = 2
            Exit Sub
        End If

        mRetorno = 0

Trata_Saida:
        Exit Sub

Trata_Erro:
        ' Any result other than 4 ends the call with Retorno 2.
        If oErr.CR_ExibeErros(Err.Number, Err.Description, 16, ProcName, 0) = 4 Then
            Resume ReExecuta
        End If
        mRetorno = 2
        Resume Trata_Saida

    End Sub

	''' <summary>
	''' Copies the recordset's current row into the fields, turning each NULL into 0 for numbers or
	''' an empty string for text, then sets Retorno to 0. When the recordset is Nothing or at EOF,
	''' the fields are left unchanged and Retorno becomes 1.
	''' </summary>
	Private Sub sMoveDados()
		Const ProcName As String = "sMoveDados"
		On Error GoTo Trata_Erro
		
		' * Verifica se a instância já possui um recordset válido
		If mDset Is Nothing Then
			mRetorno = 1
			Exit Sub
		End If
		
		' * Verifica se o Recordset esta posicionado em um registro válido
		If mDset.EOF Then
			mRetorno = 1
			Exit Sub
		End If
		
		' * Move os dados para a instância
		If IsDBNull(mDset.Fields("CodPessoa").Value) Then
			mCodPessoa = 0
		Else
			mCodPessoa = mDset.Fields("CodPessoa").Value
		End If
		
		If IsDBNull(mDset.Fields("NroSequencial").Value) Then
			mNroSequencial = 0
		Else
			mNroSequencial = mDset.Fields("NroSequencial").Value
		End If
		
		If IsDBNull(mDset.Fields("CodIdioma").Value) Then
			mCodIdioma = ""
		Else
			mCodIdioma = mDset.Fields("CodIdioma").Value
		End If
		
		If IsDBNull(mDset.Fields("Nivel").Value) Then
			mNivel = 0
		Else
			mNivel = mDset.Fields("Nivel").Value
		End If
		
		If IsDBNull(mDset.Fields("Certificacao").Value) Then
			mCertificacao = ""
		Else
			mCertificacao = mDset.Fields("Certificacao").Value
		End If
		
		If IsDBNull(mDset.Fields("Pontuacao").Value) Then
			mPontuacao = 0
		Else
			mPontuacao = mDset.Fields("Pontuacao").Value
		End If
		
		If IsDBNull(mDset.Fields("Classificacao").Value) Then
			mClassificacao = ""
		Else
			mClassificacao = mDset.Fields("Classificacao").Value
		End If
		
		If IsDBNull(mDset.Fields("DTExpiracao").Value) Then
			mDTExpiracao = ""
		Else
			' The date is converted to String here, and that text is what Salva later sends back
			' after the @ marker.
			mDTExpiracao = mDset.Fields("DTExpiracao").Value
		End If
		
		If IsDBNull(mDset.Fields("Obs1").Value) Then
			mObs1 = ""
		Else
			mObs1 = mDset.Fields("Obs1").Value
		End If
		
		If IsDBNull(mDset.Fields("Obs2").Value) Then
			mObs2 = ""
		Else
			mObs2 = mDset.Fields("Obs2").Value
		End If
		
		If IsDBNull(mDset.Fields("Obs3").Value) Then
			mObs3 = ""
		Else
			mObs3 = mDset.Fields("Obs3").Value
		End If
		
		If IsDBNull(mDset.Fields("Obs4").Value) Then
			mObs4 = ""
		Else
			mObs4 = mDset.Fields("Obs4").Value
		End If
		
		mRetorno = 0
		
		Exit Sub
		
Trata_Erro: 
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
		mRetorno = 2
		
	End Sub
	
	''' <summary>
	''' Deletes the row matching the current CodPessoa and NroSequencial. Retorno 0 means the
	''' statement ran, not that a row existed.
	''' </summary>
	Public Sub Exclui()
		Const ProcName As String = "Método: Exclui"
		On Error GoTo Trata_Erro
		
		Dim sSQL As String
		
		sSQL = "DELETE FROM CRL_IDIOMA"
		sSQL = sSQL & " WHERE "
		sSQL = sSQL & " CodPessoa = %" & mCodPessoa
		sSQL = sSQL & " AND NroSequencial = %" & mNroSequencial
		
		If oSQL.CR_Traduz(sSQL, False) Then
			mCnx.Execute(oSQL.CR_SQLGerado)
		Else
			Call oErr.CR_ExibeErros(1019, oSQL.CR_MsgErro & vbNewLine & oSQL.CR_SQLGerado, 16, ProcName, 0)
			mRetorno = 2
			Exit Sub
		End If
		
		mRetorno = 0
		
		Exit Sub
		
Trata_Erro: 
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, ProcName, 0)
		mRetorno = 2
		
	End Sub
	
	''' <summary>
	''' Advances the recordset opened by MontaSet and loads the new row, setting Retorno to 1 once
	''' the end is reached. Errors in this routine are skipped by On Error Resume Next, while
	''' sMoveDados reports its own errors.
	''' </summary>
	Public Sub LeProximo()
		' * Move o cursor do Recordset para o próximo registro e atualiza a interface com os dados do próximo registro
		
		On Error Resume Next
		
		' * Verifica se a instância já possui um recordset válido
		If mDset Is Nothing Then
			mRetorno = 1
			Exit Sub
		End If
		
		mDset.MoveNext()
		
		' * Verifica se o Recordset esta posicionado em um registro válido
		If mDset.EOF Then
			mRetorno = 1
			Exit Sub
		End If
		
		' * Move os dados para a instância
		sMoveDados()
	End Sub
	
	Private Sub Class_Initialize_VB6()
	End Sub
	
	''' <summary>
	''' Releases the recordset and connection references; Dispose reaches this through
	''' Dispose(True).
	''' </summary>
	Private Sub Class_Terminate_VB6()
		On Error Resume Next
		mDset = Nothing
		mCnx = Nothing
	End Sub
    Public Sub New()
        MyBase.New()
        mChaveExiste = False

        mBuscaChave = False

        mCnx = Nothing

        mDset = Nothing

        ' -1 marks the database type as unset, which the checks in MontaSet and BuscaChave rely
        ' on.
        mTipoBanco = -1

        mCodIdioma = ""
        mCertificacao = ""
        mClassificacao = ""
        mObs1 = ""
        mObs2 = ""
        mObs3 = ""
        mObs4 = ""

        Class_Initialize_VB6()
    End Sub
    Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
        Dispose(True)
        System.GC.SuppressFinalize(Me)
    End Sub
    ''' <summary>
    ''' The disposing flag is not examined, so both paths only release the references held by the
    ''' instance.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class
