' The settings of the stand-ins in this folder: environment variables, read when a device is opened.
Friend Module StandInSettings
    Friend Function Setting(name As String, fallback As String) As String
        Dim value As String = Environment.GetEnvironmentVariable(name)
        Return If(String.IsNullOrEmpty(value), fallback, value)
    End Function
End Module
