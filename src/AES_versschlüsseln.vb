Imports System.Security.Cryptography
Imports System.Text
Imports System.IO


Public Class AES_versschlüsseln

    Dim passwort As String = ""  'Variable für das Passwort

    Friend Sub New(ByVal your_passwort As String)
        passwort = your_passwort
    End Sub

    Function Verschlüsseln(ByVal text As String) As String

        'AES-Instanz erzeugen und Schlüssel übergeben:
        Dim myAES As New RijndaelManaged()

        'Komplex entstandenen Initialisierungsvektor erzeugen (entspricht Salt in Blowfish)
        'Komplexen Hash mit MD5 für den Key erstellen
        Dim myMD5 As New MD5CryptoServiceProvider
        Dim myKey() As Byte = myMD5.ComputeHash(System.Text.Encoding.UTF8.GetBytes(passwort))
        myMD5.Clear()            'MD5 Instanz leeren

        myAES.Key = myKey
        myAES.GenerateIV()       'Erzeugt für die Verschlüsselung ein IV (Initialisierungsvektor)
        Dim myIV() As Byte = myAES.IV 'Extra benötigt für die Entschlüsselung

        'IV in das Ausgabebyte-Array schreiben
        Dim myOutStream As New MemoryStream
        myOutStream.Write(myIV, 0, myIV.Length)

        'Instanz eines AES-Verschlüsseler erzeugen
        'Daten in Verschlüsselungs-Stream schreiben und schließen
        Dim myStream As New CryptoStream(myOutStream, myAES.CreateEncryptor, CryptoStreamMode.Write)

        'Daten (Klartext) in Stream schreiben
        Dim myBytes As Byte() = Encoding.UTF8.GetBytes(text)
        myStream.Write(myBytes, 0, myBytes.Length)
        myStream.FlushFinalBlock()

        'Verschlüsselte Daten auslesen:
        Dim myCryptedBytes() As Byte = myOutStream.ToArray()
        Verschlüsseln = Convert.ToBase64String(myCryptedBytes)

        'Instanzen freigeben
        myStream.Close()
        myAES.Clear()

    End Function

    Function Entschlüsseln(ByVal text As String) As String

        Try
            'AES-Instanz erzeugen und Schlüssel übergeben
            Dim myAES As New RijndaelManaged()

            'Komplex entstandenen Initialisierungsvektor erzeugen (entspricht Salt in Blowfish)
            Dim myIVSize As Integer = 16

            'Komplexen Hash mit MD5 für den Key erstellen 
            Dim myMD5 As New MD5CryptoServiceProvider
            Dim myKey() As Byte = myMD5.ComputeHash(System.Text.Encoding.UTF8.GetBytes(passwort))
            myMD5.Clear()   'MD5 Instanz leeren

            'Initialisierungsvektor aus eingegebenem Text erzeugen (Array wird in diesem Beispiel mit 0 initialisiert)
            Dim myBytes As Byte() = Convert.FromBase64String(text)
            Dim myStream As New MemoryStream(myBytes)
            Dim myIV(myIVSize - 1) As Byte

            'Initialisierungsvektor aus dem Array "myBytes" extrahieren (Die IV-Daten stehen am Anfang von myBytes)
            myStream.Read(myIV, 0, myIVSize)

            'In die AES-Instanz übertragen
            myAES.IV = myIV
            myAES.Key = myKey

            'Instanz eines AES-Entschlüssler erzeugen 
            'Daten in Entschlüsselungs-Stream schreiben:
            Dim myCryptStream As New CryptoStream(myStream, myAES.CreateDecryptor, CryptoStreamMode.Read)

            'Daten entschlüsseln
            Dim myEntschluesselt As Byte() = New Byte(myStream.Length - myIVSize) {}
            Dim entschlüsselteBytes As Integer = myCryptStream.Read(myEntschluesselt, 0, myEntschluesselt.Length)

            Entschlüsseln = Encoding.UTF8.GetString(myEntschluesselt, 0, entschlüsselteBytes)

            'Instanzen freigeben
            myCryptStream.Close()
            myAES.Clear()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return ""
        End Try
    End Function
End Class
