Module fileINI
    Public Class OperazioniFileINI

#Region "Import"
        ''' <summary>
        ''' Auto binds the Unicode entry point on current Windows, matching .NET strings.
        ''' </summary>
        Private Declare Auto Function GetPrivateProfileString Lib "kernel32.dll" (ByVal lpApplicationName As String,
            ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String,
            ByVal nSize As Integer, ByVal lpFileName As String) As Integer
        ''' <summary>
        ''' Returns zero on failure. A Nothing Value deletes the key, and a Nothing Key deletes the
        ''' whole section.
        ''' </summary>
        Private Declare Auto Function WritePrivateProfileString Lib "kernel32.dll" (ByVal lpApplicationName As String,
            ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
#End Region

        ' Legge un valore dal File di INI specificando i dati nella forma:
        ' File di INI, Sezione, Chiave e default,
        ' anche un flag che indica se gestire le segnalazioni di errore
        ' con eccezione (in caso di errore solleva un'eccezione) o meno. 
        ' Se la funzione va a buon fine restituisce il valore cercato. 
        Friend Function IniRead(ByVal Filename As String, ByVal Section As String,
            ByVal Key As String, Optional ByVal lpDefault As String = "",
            Optional ByVal bRaiseError As Boolean = False) As String

            ' Prepara la stringa che conterrà il risultato
            Dim sTemp As New String(" ", 255)

            ' Invoca API di WIN per leggere il valore cercato
            Dim lret As Integer = GetPrivateProfileString(Section, Key, lpDefault, sTemp, sTemp.Length, Filename)

            ' Zero comes back when the key is missing and lpDefault is empty, or when the key
            ' exists with an empty value. A non-empty default is copied instead, so a missing key
            ' then never raises.
            If lret = 0 Then
                ' Se è richiesta la gestione degli errori...
                If bRaiseError Then

                    ' Controlla se il file INI esiste...
                    Dim s As String
                    ' This check only picks the message text, after the call has already failed.
                    If Not System.IO.File.Exists(Filename) Then
                        s = "Impossibile aprire il file INI" & Filename
                    Else
                        s = "La sezione o la chiave sono errate oppure l’accesso al file non è consentito"
                    End If
                    Throw New Exception(s)

                End If
            End If

            ' lret counts the characters copied, not the terminator. Values longer than 254
            ' characters come back cut short.
            Return sTemp.Substring(0, lret)

        End Function


        ' Scrive un valore nel File di INI specificando i dati nella forma:
        ' File di INI, Sezione, Chiave, Valore da Scrivere e 
        ' anche un flag che indica se gestire le segnalazioni di errore
        ' con eccezione (in caso di errore solleva un'eccezione) o meno. 
        ' Se la funzione va a buon fine restituisce True. 
        Friend Function IniWrite(ByVal Filename As String, ByVal Section As String,
            ByVal Key As String, ByVal Value As String,
            Optional ByVal bRaiseError As Boolean = False) As Boolean

            ' Invoca API di WIN per scrivere il valore
            Dim lret As Integer = WritePrivateProfileString(Section, Key, Value, Filename)

            If lret = 0 And bRaiseError Then

                ' Controlla se il file INI esiste...
                Dim s As String
                If Not System.IO.File.Exists(Filename) Then
                    s = "Impossibile aprire il file INI" & Filename
                Else
                    s = "Accesso al file non consentito"
                End If
                Throw New Exception(s)

            End If

            'False se non va
            Return IIf(lret = 0, False, True)

        End Function

    End Class

End Module
