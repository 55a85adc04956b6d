' Stand-in for the securenvoy authentication client, whose sign-in server can't be had here: the
' instance keeps the two-step sessions itself, and "sends" each one-time passcode the way the server
' would text it, as a line in sDebugFile when bDebug is set.
Namespace securenvoy

    Public Class authenticate
        Public bDebug As Boolean
        Public sDebugFile As String
        Public bUseTwoStepAuthentication As Boolean
        Public bRealTimePostChallenge As Boolean
        Public sUserID As String
        Public sPasscode As String
        Public sCustomMessage As String
        Public sSessionKey As String

        ' Session key to the one-time passcode sent for it.
        Private ReadOnly sessions As New Dictionary(Of String, String)
        Private ReadOnly passcodes As New Random()

        Public Function authenticate() As String
            Log("request: user " & sUserID & If(bRealTimePostChallenge, ", session " & sSessionKey, ""))
            Dim reply As String = Answer()
            Log("reply: " & reply)
            Return reply
        End Function

        Private Function Answer() As String
            If String.IsNullOrEmpty(sUserID) Then Return "ERR,No user ID given"
            If bRealTimePostChallenge Then
                Dim sent As String = Nothing
                If Not sessions.TryGetValue(If(sSessionKey, ""), sent) OrElse sent <> sPasscode Then Return "OK,DENIED"
                sessions.Remove(sSessionKey)
                Return "OK,AUTHOK"
            End If
            If String.IsNullOrEmpty(sPasscode) Then Return "ERR,No PIN or password given"
            If Not bUseTwoStepAuthentication Then Return "ERR,Only two-step authentication is served"
            Dim key As String = Guid.NewGuid().ToString("N")
            sessions(key) = passcodes.Next(1000000).ToString("000000")
            Log("SMS to " & sUserID & ": " & sCustomMessage & " " & sessions(key))
            Return "OK,SESSION," & key
        End Function

        Private Sub Log(line As String)
            If bDebug Then File.AppendAllText(sDebugFile, line & Environment.NewLine)
        End Sub
    End Class
End Namespace
