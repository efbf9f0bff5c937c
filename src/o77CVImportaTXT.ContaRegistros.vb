' Counts how many lines in each of up to seven semicolon-delimited text files under mDirArqs carry
' the given identifier in their first field, and returns the sum of those counts. Each file is
' read only when its flag field equals 1. Its count is kept in a matching total field, and the
' last line read is kept in a buffer field, so both stay available to other members after the
' call. On failure the function returns -1 and stores the error code and message in class fields.
Option Strict Off
Option Explicit On

Imports ADODB
Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports VBLibrary.Globais
Imports CRLib80

Partial Friend Class o77CVImportaTXT
    Implements System.IDisposable

#Region "Declaracoes"

#End Region

#Region "Variaveis auxiliares"

#End Region

#Region "Subrotinas de Manipulacao de Arquivos"

    ''' <summary>
    ''' Returns the total number of matching lines across the enabled files, or -1 after an error,
    ''' so a result of 0 means no match was found rather than a failure.
    ''' </summary>
    Private Function fContaRegistros(ByVal pCPF As String) As Integer

        ' Any runtime error jumps to Trata_Erro, such as an enabled section whose file is
        ' absent. Totals counted before the error stay in their fields.
        On Error GoTo Trata_Erro

        Dim arq As System.IO.StreamReader
        Dim strArray() As String

        ' The total is reset before the flag check, so a disabled file adds 0 to the sum instead
        ' of a count left over from a previous call.
        mTotFE = 0
        If mFormacaoEscolar = 1 Then

            arq = My.Computer.FileSystem.OpenTextFileReader(mDirArqs & "CRL_FORMACAO_ESCOLAR.TXT")
            Do Until arq.EndOfStream
                mBufferFE = arq.ReadLine
                ' Only field 0 is compared. Split on a line with no semicolon still returns one
                ' element, so strArray(0) exists for every line read.
                strArray = mBufferFE.Split(";")
                ' Both sides are trimmed, so a first field of " 123 " matches pCPF "123".
                If Trim(strArray(0)) = Trim(pCPF) Then
                    mTotFE += 1
                End If
            Loop
            ' The reader is closed before arq is reassigned to the next file.
            arq.Close()
        End If

        mTotCR = 0
        If mCurso = 1 Then

            arq = My.Computer.FileSystem.OpenTextFileReader(mDirArqs & "CRL_CURSO.TXT")
            Do Until arq.EndOfStream
                mBufferCR = arq.ReadLine
                strArray = mBufferCR.Split(";")
                If Trim(strArray(0)) = Trim(pCPF) Then
                    mTotCR += 1
                End If
            Loop
            arq.Close()
        End If

        mTotEX = 0
        If mExperiencia = 1 Then

            arq = My.Computer.FileSystem.OpenTextFileReader(mDirArqs & "CRL_EXPERIENCIA.TXT")
            Do Until arq.EndOfStream
                mBufferEX = arq.ReadLine
                strArray = mBufferEX.Split(";")
                If Trim(strArray(0)) = Trim(pCPF) Then
                    mTotEX += 1
                End If
            Loop
            arq.Close()
        End If

        mTotRF = 0
        If mReferencia = 1 Then

            arq = My.Computer.FileSystem.OpenTextFileReader(mDirArqs & "CRL_REFERENCIA.TXT")
            Do Until arq.EndOfStream
                mBufferRF = arq.ReadLine
                strArray = mBufferRF.Split(";")
                If Trim(strArray(0)) = Trim(pCPF) Then
                    mTotRF += 1
                End If
            Loop
            arq.Close()
        End If

        mTotAI = 0
        If mAInteresse = 1 Then

            arq = My.Computer.FileSystem.OpenTextFileReader(mDirArqs & "CRL_INTERESSE.TXT")
            Do Until arq.EndOfStream
                mBufferAI = arq.ReadLine
                strArray = mBufferAI.Split(";")
                If Trim(strArray(0)) = Trim(pCPF) Then
                    mTotAI += 1
                End If
            Loop
            arq.Close()
        End If

        mTotOE = 0
        If mOutrasExp = 1 Then

            arq = My.Computer.FileSystem.OpenTextFileReader(mDirArqs & "CRL_OUTRA_EXPERIENCIA.TXT")
            Do Until arq.EndOfStream
                mBufferOE = arq.ReadLine
                strArray = mBufferOE.Split(";")
                If Trim(strArray(0)) = Trim(pCPF) Then
                    mTotOE += 1
                End If
            Loop
            arq.Close()
        End If

        mTotCE = 0
        If mConhecEsp = 1 Then

            arq = My.Computer.FileSystem.OpenTextFileReader(mDirArqs & "CRL_CONHEC_ESPECIF.TXT")
            Do Until arq.EndOfStream
                mBufferCE = arq.ReadLine
                strArray = mBufferCE.Split(";")
                If Trim(strArray(0)) = Trim(pCPF) Then
                    mTotCE += 1
                End If
            Loop
            arq.Close()
        End If

        ' For example, 2 matching lines in the formação file, 1 in the curso file and every other
        ' flag off gives 2 + 1 + 0 + 0 + 0 + 0 + 0 = 3.
        fContaRegistros = mTotFE + mTotCR + mTotRF + mTotEX + mTotAI + mTotOE + mTotCE

        Exit Function

' This label is reached only through Resume, so the -1 set in the error handler is what gets
' returned.
Saida:

        Exit Function

Trata_Erro:

        mCodErro = Err.Number
        mMsgErro = Err.Description
        mTipoErro = 0

        ' The totals already in their fields are not added here; the caller receives only -1.
        fContaRegistros = -1
        Resume Saida

    End Function

#End Region

End Class
