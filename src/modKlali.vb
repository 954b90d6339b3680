''' <summary>
''' Keeps what login sets: the user's email, the system drive serial and the country text.
''' </summary>
Module modKlali
    Public HdSn As String = ""
    Public KoreUserEmail As String = ""
    Public Eretz As String = ""
End Module
