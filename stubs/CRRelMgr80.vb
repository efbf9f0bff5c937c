' Stand-in for the report-engine wrapper CRRelMgr80. It renders no report: Action writes what it
' was given (report file name, record-selection formula, formulas, server logons) to a text file
' in the temporary folder (curric-relatorio-<timestamp>.txt) and shows that file in a window
' (form "frmRelatorio", TextBox "txtRelatorio"), sized by the Window* properties.
Imports System.IO
Imports System.Text

Namespace CRRelMgr80

    ' Imported by the program (Imports CRRelMgr80.CR_Painel); nothing in it is used.
    Public Module CR_Painel
    End Module

    Public Class CRGerenciadorRelatorios

        Private ReadOnly mFormulas As New SortedDictionary(Of Integer, String)
        Private ReadOnly mLogons As New List(Of String)
        Private mCodErro As Integer
        Private mMsgErro As String = ""

        Public Property ReportFileName As String = ""
        Public Property SelectionFormula As String = ""
        ' Subreport that the next LogOnServer applies to ("" = the main report).
        Public Property SubreportToChange As String = ""

        ' Preview window (pixels; 0 = default size / centred).
        Public Property WindowTitle As String = ""
        Public Property WindowLeft As Integer
        Public Property WindowTop As Integer
        Public Property WindowWidth As Integer
        Public Property WindowHeight As Integer

        Public ReadOnly Property CodErro As Integer
            Get
                Return mCodErro
            End Get
        End Property

        Public ReadOnly Property MsgErro As String
            Get
                Return mMsgErro
            End Get
        End Property

        ' Subreports of the report file: this stand-in reads no report file, so there are none.
        Public ReadOnly Property GetNSubreports As Integer
            Get
                Return 0
            End Get
        End Property

        Public Function GetNthSubreportName(indice As Integer) As String
            Return ""
        End Function

        ' Formula number indice of the report: "Name= value".
        Public Sub SetFormula(texto As String, indice As Short)
            mFormulas(indice) = If(texto, "")
        End Sub

        Public Sub LogOnServer(dsn As String, usuario As String, senha As String)
            ' One logon per report or subreport: a later logon for the same one replaces it.
            Dim alvo As String = If(String.IsNullOrEmpty(SubreportToChange), "(principal)", SubreportToChange)
            mLogons.RemoveAll(Function(l) l.StartsWith(alvo & ": "))
            mLogons.Add(alvo & ": DSN=" & dsn & "; usuário=" & usuario)
        End Sub

        ' Action(1) (read) or Action = 1 (set): runs the report. True on success; otherwise
        ' CodErro/MsgErro tell why.
        Public Property Action(Optional tipo As Short = 1) As Boolean
            Get
                Return Executa()
            End Get
            Set(value As Boolean)
                Executa()
            End Set
        End Property

        Private Function Executa() As Boolean
            mCodErro = 0
            mMsgErro = ""
            If String.IsNullOrEmpty(ReportFileName) Then
                mCodErro = 20504
                mMsgErro = "Arquivo do relatório não informado."
                Return False
            End If
            Try
                Dim sb As New StringBuilder()
                sb.AppendLine("Relatório: " & ReportFileName)
                If WindowTitle <> "" Then sb.AppendLine("Título: " & WindowTitle)
                sb.AppendLine("Emitido em: " & DateTime.Now.ToString("dd/MM/yyyy HH:mm:ss"))
                sb.AppendLine()
                sb.AppendLine("Fórmula de seleção:")
                sb.AppendLine("  " & If(SelectionFormula = "", "(nenhuma)", SelectionFormula))
                sb.AppendLine()
                sb.AppendLine("Fórmulas:")
                If mFormulas.Count = 0 Then sb.AppendLine("  (nenhuma)")
                For Each f As KeyValuePair(Of Integer, String) In mFormulas
                    sb.AppendLine("  [" & f.Key & "] " & f.Value)
                Next
                sb.AppendLine()
                sb.AppendLine("Conexões:")
                If mLogons.Count = 0 Then sb.AppendLine("  (nenhuma)")
                For Each l As String In mLogons
                    sb.AppendLine("  " & l)
                Next

                Dim arquivo As String = Path.Combine(Path.GetTempPath(), "curric-relatorio-" & DateTime.Now.ToString("yyyyMMdd-HHmmss-fff") & ".txt")
                File.WriteAllText(arquivo, sb.ToString(), Encoding.UTF8)
                Mostra(sb.ToString())
                Return True
            Catch ex As Exception
                mCodErro = 20500
                mMsgErro = ex.Message
                Return False
            End Try
        End Function

        Private Sub Mostra(texto As String)
            Dim frm As New Form()
            frm.Name = "frmRelatorio"
            frm.Text = If(WindowTitle <> "", WindowTitle, "Relatório") & " - " & Path.GetFileName(ReportFileName)
            frm.ShowInTaskbar = False
            If WindowWidth > 0 AndAlso WindowHeight > 0 Then
                frm.Size = New Size(WindowWidth, WindowHeight)
            Else
                frm.Size = New Size(720, 520)
            End If
            If WindowLeft > 0 OrElse WindowTop > 0 Then
                frm.StartPosition = FormStartPosition.Manual
                frm.Location = New Point(WindowLeft, WindowTop)
            Else
                frm.StartPosition = FormStartPosition.CenterScreen
            End If

            Dim tx As New TextBox()
            tx.Name = "txtRelatorio"
            tx.Multiline = True
            tx.ReadOnly = True
            tx.ScrollBars = ScrollBars.Both
            tx.WordWrap = False
            tx.Font = New Font(FontFamily.GenericMonospace, 9.0F)
            tx.Dock = DockStyle.Fill
            tx.Text = texto
            frm.Controls.Add(tx)
            frm.Show()
            tx.Select(0, 0)
        End Sub

    End Class

End Namespace
