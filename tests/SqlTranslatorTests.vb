''' <summary>CR_Traduz, through the program's translator object (CR77Lib.oSQL).</summary>
Public Class SqlTranslatorTests

    Public Sub New()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("pt-BR")
    End Sub

    <Fact>
    Public Sub Traduz_EachTag_GivesLiteralsTheDatabaseReadsBack()
        Dim cnx As New ADODB.Connection
        cnx.Open("DSN=CURRIC;UID=curric;PWD=curric")
        With CR77Lib.oSQL
            Assert.True(.CR_Traduz("SELECT %12 AS i, #1.234,5 AS d, $[D'Ávila] AS t, @05/03/2024 AS dt, $[] AS e", False))
            Dim rs = cnx.Execute(.CR_SQLGerado)
            Assert.Equal(12L, CLng(rs("i").Value))
            Assert.Equal(1234.5D, CDec(rs("d").Value))
            Assert.Equal("D'Ávila", rs("t").Value)
            Assert.Equal("2024-03-05", rs("dt").Value)
            Assert.Equal("", rs("e").Value)
        End With
        cnx.Close()
    End Sub

    <Fact>
    Public Sub Traduz_RefusesMalformedDate()
        With CR77Lib.oSQL
            Assert.False(.CR_Traduz("SELECT * FROM SIS_USUARIO WHERE Codigo = $[ADMIN] AND @31/02/2024 < NOW()", False))
            Assert.NotEqual("", .CR_MsgErro)
        End With
    End Sub

End Class
