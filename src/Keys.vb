Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' The trial's install date, kept so it cannot be read or edited by hand, the activation code
''' check and the code's display form.
''' </summary>
Module Keys

    Private ReadOnly ChiaveDemo As Byte() = {&H3A, &H91, &H5C, &HE2, &H17, &HB8, &H64, &HD0, &H2F, &H7E, &HA3, &H45, &HC9, &H0B, &H86, &HF1, _
        &H58, &H2D, &HE7, &H93, &H4A, &H1C, &HB6, &H70, &HDF, &H35, &H8E, &H62, &H09, &HAB, &HF4, &H27}
    Private ReadOnly SegretoLicenza As Byte() = Encoding.UTF8.GetBytes("PSN.2b7e-Registro-c41f9")

    ''' <summary>
    ''' The date as yyyy-MM-dd, AES encrypted with a random IV in front, in Base64.
    ''' </summary>
    Public Function DemoEncrypt(ByVal Data As Date) As String
        Using aes As Aes = Aes.Create()
            aes.Key = ChiaveDemo
            aes.GenerateIV()
            Dim testo As Byte() = Encoding.UTF8.GetBytes(Data.ToString("yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture))
            Dim cifrato As Byte() = aes.CreateEncryptor().TransformFinalBlock(testo, 0, testo.Length)
            Dim tutto(aes.IV.Length + cifrato.Length - 1) As Byte
            aes.IV.CopyTo(tutto, 0)
            cifrato.CopyTo(tutto, aes.IV.Length)
            Return Convert.ToBase64String(tutto)
        End Using
    End Function

    ''' <summary>
    ''' The install date as yyyy-MM-dd, or "" for an empty key or one that does not decrypt.
    ''' </summary>
    Public Function DemoDecrypt(ByVal Chiave As String) As String
        Try
            Dim tutto As Byte() = Convert.FromBase64String(Chiave)
            Using aes As Aes = Aes.Create()
                aes.Key = ChiaveDemo
                Dim iv(15) As Byte
                Array.Copy(tutto, iv, 16)
                aes.IV = iv
                Return Encoding.UTF8.GetString(aes.CreateDecryptor().TransformFinalBlock(tutto, 16, tutto.Length - 16))
            End Using
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' True when the code is the one derived from the owner's name: HMAC-SHA256 with the secret,
    ''' the first 16 bytes in hex. Case, spaces and dashes of the code do not count.
    ''' </summary>
    Public Function CodiceValido(ByVal Proprietario As String, ByVal Codice As String) As Boolean
        If Proprietario.Trim = "" Or Codice.Trim = "" Then Return False
        Using hmac As New HMACSHA256(SegretoLicenza)
            Dim hash As Byte() = hmac.ComputeHash(Encoding.UTF8.GetBytes(Proprietario.Trim.ToUpperInvariant))
            Dim atteso As String = BitConverter.ToString(hash, 0, 16).Replace("-", "")
            Return Compatta(Codice) = atteso
        End Using
    End Function

    ''' <summary>
    ''' The code as it is checked and saved: no dashes or spaces, upper case.
    ''' </summary>
    Public Function Compatta(ByVal Codice As String) As String
        Return Codice.Replace("-", "").Replace(" ", "").ToUpperInvariant
    End Function

    ''' <summary>
    ''' The activation code in groups of four characters joined by "-".
    ''' </summary>
    Public Function SplittaInGruppi(ByVal Codice As String) As String
        Dim gruppi As New Collections.Generic.List(Of String)
        For i As Integer = 0 To Codice.Length - 1 Step 4
            gruppi.Add(Codice.Substring(i, Math.Min(4, Codice.Length - i)))
        Next
        Return String.Join("-", gruppi.ToArray)
    End Function

End Module
