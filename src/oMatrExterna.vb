Option Strict Off
Option Explicit On

'% oMatrExterna: Matricula externa (MATRICULA_EXTERNA)
'  Holds the database connection used for the external registration numbers.
Class oMatrExterna
	Implements IDisposable
	
	'% VARIAVEIS INTERNAS DA CLASSE *******************************************
	Private mCnx As ADODB.Connection
	'**************************************************************************
	
	'% BD (R/W): Conexão com banco de dados
	Public Property BD() As ADODB.Connection
		Get
			
			BD = mCnx
			
		End Get
		Set(ByVal Value As ADODB.Connection)
			
			mCnx = Value
			
		End Set
	End Property
	
	Public Sub New()
		MyBase.New()
		
		mCnx = Nothing
		
	End Sub
	
	Public Overloads Sub Dispose() Implements IDisposable.Dispose
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub
	
	Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
		On Error Resume Next
		mCnx = Nothing
	End Sub
End Class
