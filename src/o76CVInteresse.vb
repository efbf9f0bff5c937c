Option Strict Off
Option Explicit On

''' <summary>
''' Holds one CRL_INTERESSE entry at a time, keyed by CodPessoa and NroSequencial. Retorno reports
''' the last MontaSet, LeProximo, Salva or Exclui: 0 done, 1 no row or end of set, 2 after an error
''' shown to the user.
''' </summary>
Friend Class o76CVInteresse
  Implements IDisposable

  'Cursor
  Private mChaveExiste As Boolean
  ''' <summary>
  ''' True only after BuscaChave has run its query; Salva refuses to run with error 1024 until then.
  ''' </summary>
  Private mBuscaChave As Boolean
  Private mCnx As ADODB.Connection
  Private mDset As ADODB.Recordset
  Private mRetorno As Short
  ''' <summary>
  ''' True makes MontaSet read all entries of CodPessoa in NroSequencial order; False reads only the
  ''' one with the current NroSequencial.
  ''' </summary>
  Private mTotalSet As Boolean
  Private mOrdemSet As Short
  ''' <summary>
  ''' -1, set in New, means no database type was given through BDClasse. MontaSet, BuscaChave and
  ''' CalcNroRegs refuse to run with error 1020 until it is set.
  ''' </summary>
  Private mTipoBanco As Short

#Region "Propriedades"
  Private mCodPessoa As Integer
  Private mNroSequencial As Short
  Private mCodArea As String
  Private mCodEmpresaCargo As String
  Private mCargoInteresse As String
  Private mCodCargo As String
  Private mObservacao As String
  Private mDenominacao As String


  'Pessoa
  '----------------------------------------
  Public Property CodPessoa() As Integer
    Get
      CodPessoa = mCodPessoa
    End Get
    Set(ByVal Value As Integer)
      mCodPessoa = Value
    End Set
  End Property


  'NroSequencial
  '----------------------------------------
  Public Property NroSequencial() As Short
    Get
      NroSequencial = mNroSequencial
    End Get
    Set(ByVal Value As Short)
      mNroSequencial = Value
    End Set
  End Property


  'CodArea
  '----------------------------------------
  Public Property CodArea() As String
    Get
      CodArea = mCodArea
    End Get
    Set(ByVal Value As String)
      mCodArea = Value
    End Set
  End Property


  'CargoInteresse
  '----------------------------------------
  Public Property CargoInteresse() As String
    Get
      CargoInteresse = mCargoInteresse
    End Get
    Set(ByVal Value As String)
      mCargoInteresse = Value
    End Set
  End Property


  'CodEmpresa
  '----------------------------------------
  Public Property CodEmpresaCargo() As String
    Get
      CodEmpresaCargo = mCodEmpresaCargo
    End Get
    Set(ByVal Value As String)
      mCodEmpresaCargo = Value
    End Set
  End Property


  'CodCargo
  '----------------------------------------
  Public Property CodCargo() As String
    Get
      CodCargo = mCodCargo
    End Get
    Set(ByVal Value As String)
      mCodCargo = Value
    End Set
  End Property


  'Denominacao
  '----------------------------------------
  Public ReadOnly Property Denominacao() As String
    Get
      ' Filled only from AREA.cadDenominacao when MontaSet or LeProximo load a row. BuscaChave and
      ' Salva leave it unchanged.
      Denominacao = mDenominacao
    End Get
  End Property


  'Observacao
  '----------------------------------------
  Public Property Observacao() As String
    Get
      Observacao = mObservacao
    End Get
    Set(ByVal Value As String)
      mObservacao = Value
    End Set
  End Property

#End Region

  'UPGRADE_NOTE: Propriedade pública BDConexao é granulada para corrigir um problema com a passagem de parâmetro.  Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="E9E157F7-EF0C-4016-87B7-7007B65C2333"'
  Public Property BDConexao() As ADODB.Connection
    Get

      BDConexao = mCnx

    End Get
    Set(ByVal Value As ADODB.Connection)

      mCnx = Value
      ' Setting the connection also switches MontaSet to loading every entry of the person. To
      ' load a single entry by NroSequencial, set TotalSet to False after BDConexao, not before.
      mTotalSet = True

    End Set
  End Property

  'Retorno
  '----------------------------------------
  Public ReadOnly Property Retorno() As Short
    Get
      Retorno = mRetorno
    End Get
  End Property

  'TotalSet
  '----------------------------------------
  Public WriteOnly Property TotalSet() As Boolean
    Set(ByVal Value As Boolean)
      mTotalSet = Value
    End Set
  End Property

  'BDClasse
  '----------------------------------------
  Public WriteOnly Property BDClasse() As Short
    Set(ByVal Value As Short)
      mTipoBanco = Value
    End Set
  End Property

  'OrdemSet
  '----------------------------------------
  Public WriteOnly Property OrdemSet() As Short
    Set(ByVal Value As Short)
      mOrdemSet = Value
    End Set
  End Property

  'Monta um set com todos os objeto da tabela
  '----------------------------------------
  Public Sub MontaSet()

    On Error GoTo MontaSet_Error

    Dim vSQL As String

    vSQL = ""

    If mCnx Is Nothing Then
      '-> Variável Global da Conexao com Banco de Dados
      Call oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
      mRetorno = 2
      Exit Sub
    End If

    If mTipoBanco = -1 Then
      Call oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
      mRetorno = 2
      Exit Sub
    End If

    ' Drops any set being walked, so LeProximo continues on the new set only.
    If Not mDset Is Nothing Then
      If mDset.State <> ADODB.ObjectStateEnum.adStateClosed Then mDset.Close()
    End If
    mDset = Nothing
    mDset = New ADODB.Recordset

    'Select
    '-> Popula o SQL com os dados da tabela
    vSQL = "SELECT I.*, A.cadDenominacao"
    vSQL = vSQL & " FROM CRL_INTERESSE I, AREA A"
    ' Inner join with AREA: an entry whose CodArea has no AREA row is never loaded, neither in the
    ' full set nor by key, even though BuscaChave still finds it.
    vSQL = vSQL & " WHERE I.CodArea=A.cadCodDetAssunto"
    ' % precedes numeric values and $[...] wraps text values in the SQL given to CR_Traduz. What
    ' runs is the CR_SQLGerado it produces, which is also shown in error messages.
    vSQL = vSQL & " AND I.CodPessoa = %" & CStr(mCodPessoa)
    If mTotalSet = False Then
      vSQL = vSQL & " AND I.NroSequencial = %" & CStr(mNroSequencial)
    Else
      vSQL = vSQL & " ORDER BY I.NroSequencial ASC"
    End If

    'UPGRADE_WARNING: variável pode ser Missing. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="99B42120-B9FF-4A6A-94B3-E6DD28FCF436"'
    With oSQL
      If .CR_Traduz(vSQL, False) = True Then
        mDset = mCnx.Execute(.CR_SQLGerado, , 0)
      Else
        Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: MontaSet", 0)
        mRetorno = 2
        Exit Sub
      End If
    End With

    'Se não existe retorna 1
    If mDset.EOF Then
      mRetorno = 1
    Else
      ' sMoveDados overwrites CodPessoa and NroSequencial with the row read. After MontaSet or
      ' LeProximo the key fields point to the current row, and a following Salva or Exclui acts on
      ' that row.
      Call sMoveDados()
    End If

    Exit Sub

MontaSet_Error:
    ' The generated SQL is appended to the message so the failing statement can be seen.
    Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet" & "  " & oSQL.CR_SQLGerado, 0)
    mRetorno = 2

  End Sub

  '-----------------------------------------------------------------------------
  ' Função  : BuscaProxRegistro(pCodPessoa)
  '           c/base na chave informada
  ' Tipo    : Function
  ' Entrada : c/base na chave informada
  ' Saída   : Numerico (tamanho e tipo numérico no retorno)
  '-----------------------------------------------------------------------------
  Public Function BuscaProxRegistro(ByVal pCodPess As Integer) As Short
    On Error GoTo BuscaProxRegistro_Error

    Dim vSQL As String
    Dim vDset As ADODB.Recordset
    vSQL = "SELECT MAX(NroSequencial) as M FROM CRL_INTERESSE"
    ' -1 stays as the result when translation or the query fails, including when no connection has
    ' been set.
    BuscaProxRegistro = -1
    vSQL = vSQL & " WHERE CodPessoa =%" & CStr(pCodPess)
    'UPGRADE_WARNING: Objeto vDset pode precisar ser definido com Set. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
    With oSQL
      If .CR_Traduz(vSQL, False) = True Then
        vDset = mCnx.Execute(.CR_SQLGerado, , 0)
      Else
        Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: BuscaProxRegistro", 0)
        Exit Function
      End If
    End With

    If vDset.EOF Then
      BuscaProxRegistro = 1
    Else
      'UPGRADE_WARNING: Não foi possível resolver as propriedades padrão devido a uma incompatibilidade de tipo. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
      If IsDBNull(vDset("M").Value) Then
        ' MAX over a person with no entries yields one row holding NULL, so this branch, not the
        ' EOF one, is what starts a new person at 1.
        BuscaProxRegistro = 1
      Else
        'UPGRADE_WARNING: Não foi possível resolver as propriedades padrão devido a uma incompatibilidade de tipo. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        BuscaProxRegistro = vDset("M").Value + 1
      End If
    End If

BuscaProxRegistro_Sair:
    If Not vDset Is Nothing Then
      If vDset.State <> ADODB.ObjectStateEnum.adStateClosed Then vDset.Close()
    End If
    'UPGRADE_NOTE: O objeto vDset não pode ser destruído até que seja coletado pelo coletor de lixo. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
    vDset = Nothing
    Exit Function

BuscaProxRegistro_Error:
    Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaProxRegistro", 0)
    Resume BuscaProxRegistro_Sair
  End Function

  '---------------------------------------------------------------------------
  Public Function BuscaChave() As Boolean

    On Error GoTo BuscaChave_Error

    Dim vSQL As String

    vSQL = ""
    mBuscaChave = False
    BuscaChave = False

    If mCnx Is Nothing Then
      '-> Variável Global da Conexao com Banco de Dados
      Call oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
      Exit Function
    End If

    If mTipoBanco = -1 Then
      Call oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
      Exit Function
    End If

    'Select
    vSQL = "SELECT * FROM CRL_INTERESSE"
    'UPGRADE_WARNING: variável pode ser Missing. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="99B42120-B9FF-4A6A-94B3-E6DD28FCF436"'
    vSQL = vSQL & " WHERE "
    vSQL = vSQL & " CodPessoa = %" & CStr(mCodPessoa)
    vSQL = vSQL & " AND NroSequencial = %" & CStr(mNroSequencial)

    'Evitar erro 13 após número grande
    Dim vDset As ADODB.Recordset
    'UPGRADE_WARNING: variável pode ser Missing. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="99B42120-B9FF-4A6A-94B3-E6DD28FCF436"'
    'UPGRADE_WARNING: Objeto vDset pode precisar ser definido com Set. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
    With oSQL
      If .CR_Traduz(vSQL, False) = True Then
        vDset = mCnx.Execute(.CR_SQLGerado, , 0)
      Else
        Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: BuscaChave", 0)
        GoTo Busca_Sair
      End If
    End With

    If vDset.EOF Then
      mChaveExiste = False
      BuscaChave = False
    Else
      mChaveExiste = True
      BuscaChave = True
    End If
    mBuscaChave = True
    ' The result and mBuscaChave only report that the lookup ran. Whether the key exists is kept
    ' in mChaveExiste, which is what Salva reads, so callers must not take True as "found".
    BuscaChave = True

Busca_Sair:
    If Not vDset Is Nothing Then
      If vDset.State <> ADODB.ObjectStateEnum.adStateClosed Then vDset.Close()
    End If
    'UPGRADE_NOTE: O objeto vDset não pode ser destruído até que seja coletado pelo coletor de lixo. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
    vDset = Nothing

    Exit Function

BuscaChave_Error:
    Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
    mBuscaChave = False
    BuscaChave = False
    Resume Busca_Sair

  End Function

  'Salva os dados na tabela ou atualizando
  '---------------------------------------------------------------------------
  Public Sub Salva(ByVal pModo As Short)

    On Error GoTo Salva_Error

    Dim vSQL As String
    Dim vInsere As Short

    vSQL = ""

    ' Salva needs BuscaChave first for the same key. pModo 1 inserts and needs the key absent
    ' (error 15 if present); any other value updates and needs it present (error 45 if absent).
    If mBuscaChave = False Then
      '-> Função Busca Chave não executada
      Call oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
      mRetorno = 2
      Exit Sub
    End If

    If mChaveExiste = False Then
      If pModo = 1 Then
        vInsere = 1
      Else
        Call oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 1)
        mRetorno = 2
        Exit Sub
      End If
    Else
      If pModo = 1 Then
        Call oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 1)
        mRetorno = 2
        Exit Sub
      Else
        vInsere = 0
      End If
    End If

Salva_Executa:
    'Incluindo
    '-> Popula o SQL com os dados da tabela
    If vInsere = 1 Then
      vSQL = "INSERT INTO CRL_INTERESSE("
      vSQL = vSQL & "CodPessoa,"
      vSQL = vSQL & "NroSequencial,"
      vSQL = vSQL & "CodArea,"
      vSQL = vSQL & "CargoInteresse,"
      vSQL = vSQL & "CodEmpresaCargo,"
      vSQL = vSQL & "CodCargo,"
      vSQL = vSQL & "Observacao)"

      vSQL = vSQL & " VALUES ("
      vSQL = vSQL & "%" & CStr(mCodPessoa) & ","
      vSQL = vSQL & "%" & CStr(mNroSequencial) & ","
      vSQL = vSQL & "$[" & mCodArea & "],"
      vSQL = vSQL & "$[" & mCargoInteresse & "],"
      vSQL = vSQL & "$[" & mCodEmpresaCargo & "],"
      vSQL = vSQL & "$[" & mCodCargo & "],"
      vSQL = vSQL & "$[" & mObservacao & "])"
    Else
      'Alterando
      '-> Popula o SQL com os dados da tabela
      vSQL = "UPDATE CRL_INTERESSE SET "
      vSQL = vSQL & "CodArea =$[" & mCodArea & "],"
      vSQL = vSQL & "CargoInteresse=$[" & mCargoInteresse & "],"
      vSQL = vSQL & "CodEmpresaCargo =$[" & mCodEmpresaCargo & "],"
      vSQL = vSQL & "CodCargo =$[" & mCodCargo & "],"
      vSQL = vSQL & "Observacao=$[" & mObservacao & "]"
      'UPGRADE_WARNING: variável pode ser Missing. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="99B42120-B9FF-4A6A-94B3-E6DD28FCF436"'
      vSQL = vSQL & " WHERE "
      vSQL = vSQL & " CodPessoa = %" & CStr(mCodPessoa)
      vSQL = vSQL & " AND NroSequencial = %" & CStr(mNroSequencial)
    End If

    'UPGRADE_WARNING: variável pode ser Missing. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="99B42120-B9FF-4A6A-94B3-E6DD28FCF436"'
    With oSQL
      If .CR_Traduz(vSQL, False) = True Then
        ' The affected row count is not read, so success here only means the statement ran.
        mCnx.Execute(.CR_SQLGerado)
        mChaveExiste = True
      Else
        Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Salva", 0)
        mRetorno = 2
        Exit Sub
      End If
    End With

    mRetorno = 0

Salva_Sair:
    'Deve ficar apos o resume, para executar rotina

    Exit Sub

Salva_Error:
    If oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0) = 4 Then
      ' When CR_ExibeErros returns 4, the statement is rebuilt from the current fields and run
      ' again with the same insert or update choice. This repeats for as long as 4 keeps being
      ' returned.
      Resume Salva_Executa
    End If
    mRetorno = 2
    Resume Salva_Sair

  End Sub

  '----------------------------------------------------------------------------
  'API - PEGA NUMERO DE ITENS DA TABELA
  Public Function CalcNroRegs() As Integer
    On Error GoTo Calculo_Error

    Dim vSQL As String
    vSQL = ""

    If mTipoBanco = -1 Then
      Call oErr.CR_ExibeErros(1020, "", 16, "Método: CalcNroRegs", 1)
      Exit Function
    End If

    'Select
    vSQL = "SELECT COUNT(*) AS C "
    With oSQL
      If .CR_Traduz(vSQL, False) = False Then
        Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: CalcNroRegs", 0)
        Exit Function
      End If
    End With

Calculo_Sair:
    Exit Function

Calculo_Error:
    Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: CalcNroRegs", 0)
    CalcNroRegs = 0
    Resume Calculo_Sair

  End Function

  'Popula os dados do recordset na tabela
  '---------------------------------------------------------------------------
  Private Sub sMoveDados()

    On Error GoTo MoveDados_Error

    If mDset Is Nothing Then
      mRetorno = 1
      Exit Sub
    End If

    If mDset.EOF Then
      mRetorno = 1
      Exit Sub
    End If

    'UPGRADE_WARNING: Não foi possível resolver as propriedades padrão devido a uma incompatibilidade de tipo. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
    If IsDBNull(mDset("CodPessoa").Value) Then
      mCodPessoa = 0
    Else
      'UPGRADE_WARNING: Não foi possível resolver as propriedades padrão devido a uma incompatibilidade de tipo. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
      mCodPessoa = mDset("CodPessoa").Value
    End If

    'UPGRADE_WARNING: Não foi possível resolver as propriedades padrão devido a uma incompatibilidade de tipo. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
    If IsDBNull(mDset("NroSequencial").Value) Then
      mNroSequencial = 0
    Else
      'UPGRADE_WARNING: Não foi possível resolver as propriedades padrão devido a uma incompatibilidade de tipo. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
      mNroSequencial = mDset("NroSequencial").Value
    End If

    'UPGRADE_WARNING: Não foi possível resolver as propriedades padrão devido a uma incompatibilidade de tipo. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
    If IsDBNull(mDset("CodArea").Value) Then
      mCodArea = ""
    Else
      'UPGRADE_WARNING: Não foi possível resolver as propriedades padrão devido a uma incompatibilidade de tipo. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
      mCodArea = mDset("CodArea").Value
    End If

    'UPGRADE_WARNING: Não foi possível resolver as propriedades padrão devido a uma incompatibilidade de tipo. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
    If IsDBNull(mDset("CodEmpresaCargo").Value) Then
      mCodEmpresaCargo = ""
    Else
      'UPGRADE_WARNING: Não foi possível resolver as propriedades padrão devido a uma incompatibilidade de tipo. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
      mCodEmpresaCargo = mDset("CodEmpresaCargo").Value
    End If

    'UPGRADE_WARNING: Não foi possível resolver as propriedades padrão devido a uma incompatibilidade de tipo. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
    If IsDBNull(mDset("CodCargo").Value) Then
      mCodCargo = ""
    Else
      'UPGRADE_WARNING: Não foi possível resolver as propriedades padrão devido a uma incompatibilidade de tipo. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
      mCodCargo = mDset("CodCargo").Value
    End If

    'UPGRADE_WARNING: Não foi possível resolver as propriedades padrão devido a uma incompatibilidade de tipo. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
    mCargoInteresse = "" & mDset("CargoInteresse").Value

    'UPGRADE_WARNING: Não foi possível resolver as propriedades padrão devido a uma incompatibilidade de tipo. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
    mObservacao = "" & mDset("Observacao").Value

    'UPGRADE_WARNING: Não foi possível resolver as propriedades padrão devido a uma incompatibilidade de tipo. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
    mDenominacao = "" & mDset("cadDenominacao").Value

    ' Reached only after every column was copied; a failure on any column leaves 2 instead.
    mRetorno = 0

    Exit Sub

MoveDados_Error:
    Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
    mRetorno = 2
  End Sub

  '---------------------------------------------------------------------------
  'exclui o registro da classe
  Public Sub Exclui()
    On Error GoTo Exclui_Error

    Dim vSQL As String

    'Delete
    vSQL = "DELETE FROM CRL_INTERESSE"
    'UPGRADE_WARNING: variável pode ser Missing. Clique aqui para obter mais informções: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="99B42120-B9FF-4A6A-94B3-E6DD28FCF436"'
    vSQL = vSQL & " WHERE "
    ' Exclui does not require BuscaChave. A key with no row deletes nothing and still sets 0.
    vSQL = vSQL & " CodPessoa = %" & CStr(mCodPessoa)
    vSQL = vSQL & " AND NroSequencial = %" & CStr(mNroSequencial)

    'UPGRADE_WARNING: variável pode ser Missing. Clique aqui para obter mais informções: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="99B42120-B9FF-4A6A-94B3-E6DD28FCF436"'
    With oSQL
      If .CR_Traduz(vSQL, False) = True Then
        mCnx.Execute(.CR_SQLGerado)
      Else
        Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Exclui", 0)
        mRetorno = 2
        Exit Sub
      End If
    End With

    mRetorno = 0

Exclui_Sair:
    Exit Sub

Exclui_Error:
    Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
    mRetorno = 2

  End Sub

  '--------------------------------------------------------------------
  ' rotina para ler o proximo registro de um recordset criado
  '--------------------------------------------------------------------
  Public Sub LeProximo()

    On Error Resume Next

    ' Errors raise no message here. MontaSet must run first; otherwise mDset is Nothing and 1 is
    ' returned.
    If mDset Is Nothing Then
      mRetorno = 1
    Else
      mDset.MoveNext()
      If mDset.EOF = True Then
        mRetorno = 1
      Else
        Call sMoveDados()
      End If
    End If
  End Sub

#Region "Construtor e Destrutor"
  '---------------------------------------------------------------------------
  'Classe sendo inicializada
  Private Sub Class_Initialize_VB6()
  End Sub

  'Classe terminando
  '---------------------------------------------------------------------------
  Private Sub Class_Terminate_VB6()
    On Error Resume Next

    'UPGRADE_NOTE: O objeto mDset não pode ser destruído até que seja coletado pelo coletor de lixo. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
    mDset = Nothing

  End Sub

  '---------------------------------------------------------------------------
  Public Sub New()
    MyBase.New()
    mChaveExiste = False
    mBuscaChave = False
    mCnx = Nothing
    mDset = Nothing
    mTipoBanco = -1
    mCodArea = ""
    mCodEmpresaCargo = ""
    mCargoInteresse = ""
    mCodCargo = ""
    mObservacao = ""
    mDenominacao = ""
    Class_Initialize_VB6()
  End Sub

  '---------------------------------------------------------------------------
  Public Sub Dispose() Implements IDisposable.Dispose
    Dispose(True)
    GC.SuppressFinalize(Me)
  End Sub

  '---------------------------------------------------------------------------
  Protected Overridable Sub Dispose(ByVal disposing As Boolean)
    ' Only the recordset reference is released. The connection given through BDConexao is never
    ' closed by this class.
    Class_Terminate_VB6()
  End Sub
#End Region

End Class
