Imports BriroVel
Imports Xunit

Public Class AesTest

    <Fact>
    Public Sub EncryptedTextComesBackUnderTheSamePasswordAndTheIVIsRandom()
        ' The umlauts make the round trip cover characters outside ASCII.
        Dim text = "Rechnung Nr. 42 für Müller, zwei Seiten"
        Dim encrypted = New AES_versschlüsseln("Geheim").Verschlüsseln(text)

        Assert.Equal(text, New AES_versschlüsseln("Geheim").Entschlüsseln(encrypted))
        ' Two encryptions of one text under one password must differ, so the output can't be fixed
        ' by text and password alone.
        Assert.NotEqual(encrypted, New AES_versschlüsseln("Geheim").Verschlüsseln(text))
    End Sub

End Class
