' Stand-in for the component CRResMgr80 (summary log of a batch run), rebuilt from its callers in
' src. CR_GravaTexto appends lines to a text file in CR_DirTemp (the temporary folder when blank);
' CR_ExibeResumo shows the file in a window (form "frmResumo", TextBox "txtResumo").
' File name: tprArqNome = <CR_NomeArquivo><station, 3 digits>.TXT (one per station, started
' afresh by each new summary object); crPorPrograma = <CR_NomeArquivo>_<yyyyMMdd_HHmmss>.TXT.
Imports System.IO
Imports System.Text

Namespace CRResMgr80

    Public Enum crEnumRESNomeArquivo
        tprArqNome = 0
        crPorPrograma = 1
    End Enum

    Public Class CRGerenciadorResumos

        Private mArquivo As String = ""

        Public Property CR_DirTemp As String = ""
        Public Property CR_Formato As crEnumRESNomeArquivo = crEnumRESNomeArquivo.tprArqNome
        Public Property CR_NomeArquivo As String = "RESUMO"
        Public Property CR_NroEstacao As Short
        Public Property CR_Titulo As String = ""

        ' Appends one line to the summary file (created on the first line).
        Public Sub CR_GravaTexto(linha As String)
            If mArquivo = "" Then
                mArquivo = MontaNome()
                File.WriteAllText(mArquivo, "", Encoding.UTF8)
            End If
            File.AppendAllText(mArquivo, If(linha, "") & Environment.NewLine, Encoding.UTF8)
        End Sub

        ' Shows the summary. modal True: the call returns when the window is closed.
        Public Sub CR_ExibeResumo(modal As Boolean)
            Dim texto As String = ""
            If mArquivo <> "" AndAlso File.Exists(mArquivo) Then
                texto = File.ReadAllText(mArquivo, Encoding.UTF8)
            End If

            Dim frm As New Form()
            frm.Name = "frmResumo"
            frm.Text = If(CR_Titulo <> "", CR_Titulo, "Resumo") & If(mArquivo <> "", " - " & mArquivo, "")
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowInTaskbar = False
            frm.Size = New Size(720, 520)

            Dim tx As New TextBox()
            tx.Name = "txtResumo"
            tx.Multiline = True
            tx.ReadOnly = True
            tx.ScrollBars = ScrollBars.Both
            tx.WordWrap = False
            tx.Font = New Font(FontFamily.GenericMonospace, 9.0F)
            tx.Dock = DockStyle.Fill
            tx.Text = texto
            frm.Controls.Add(tx)

            If modal Then
                frm.ShowDialog()
                frm.Dispose()
            Else
                frm.Show()
            End If
        End Sub

        Private Function MontaNome() As String
            Dim dir As String = If(CR_DirTemp, "").Trim()
            If dir = "" OrElse Not Directory.Exists(dir) Then dir = Path.GetTempPath()
            Dim nome As String = If(CR_NomeArquivo, "").Trim()
            If nome = "" Then nome = "RESUMO"
            If CR_Formato = crEnumRESNomeArquivo.crPorPrograma Then
                nome = nome & "_" & DateTime.Now.ToString("yyyyMMdd_HHmmss")
            Else
                nome = nome & CR_NroEstacao.ToString("000")
            End If
            Return Path.Combine(dir, nome & ".TXT")
        End Function

    End Class

End Namespace
