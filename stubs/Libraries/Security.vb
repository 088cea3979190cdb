' Stands in for iScopeDLL.Security, the maker's security library (not available): text
' encryption for the settings file and the SMTP password, and the identifier of this computer.
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Namespace iScopeDLL

    Public Class Security

        ''' <summary>Part of the key the callers build for text sent to the web service.</summary>
        Public Property WebKey As String = "Libraries"

        ''' <summary>Identifies this computer: a hash of the machine name, the same on every run.</summary>
        Public ReadOnly Property PCID As String
            Get
                Using md5 As New MD5CryptoServiceProvider
                    Dim hash() As Byte = md5.ComputeHash(Encoding.UTF8.GetBytes(Environment.MachineName.ToUpperInvariant()))
                    Return BitConverter.ToString(hash, 0, 8).Replace("-", "")
                End Using
            End Get
        End Property

        ''' <summary>TripleDES with key and IV derived from the given key; returns Base64 text.</summary>
        Public Function EncryptText(ByVal text As String, ByVal key As String) As String
            Using des As TripleDES = CreateCipher(key)
                Dim clearTextBytes() As Byte = Encoding.Unicode.GetBytes(text)
                Using ms As New MemoryStream
                    Using cs As New CryptoStream(ms, des.CreateEncryptor(), CryptoStreamMode.Write)
                        cs.Write(clearTextBytes, 0, clearTextBytes.Length)
                        cs.FlushFinalBlock()
                        Return Convert.ToBase64String(ms.ToArray())
                    End Using
                End Using
            End Using
        End Function

        ''' <summary>Reverses EncryptText with the same key.</summary>
        Public Function DecryptText(ByVal text As String, ByVal key As String) As String
            Using des As TripleDES = CreateCipher(key)
                Using ems As New MemoryStream(Convert.FromBase64String(text))
                    Using cs As New CryptoStream(ems, des.CreateDecryptor(), CryptoStreamMode.Read)
                        Using sr As New StreamReader(cs, Encoding.Unicode)
                            Return sr.ReadToEnd()
                        End Using
                    End Using
                End Using
            End Using
        End Function

        ' The same derivation as the program's own pair in modFaceBook.vb.
        Private Shared Function CreateCipher(ByVal key As String) As TripleDES
            Dim des As New TripleDESCryptoServiceProvider
            Dim salt() As Byte = {&H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0}
            Dim derive As New Rfc2898DeriveBytes(key, salt)
            des.Key = derive.GetBytes(24)
            des.IV = derive.GetBytes(8)
            Return des
        End Function

    End Class

End Namespace
