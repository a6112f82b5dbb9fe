''' <summary>
''' Declares paired string cipher and decipher operations, each overloaded to take the text alone or
''' the text with a key.
''' </summary>
Interface ISimple3Des
    Function Cifrar(ByVal plaintext As String) As String
    Function Decifrar(ByVal encryptedtext As String) As String
    Function Cifrar(ByVal texto As String, ByVal chave As String) As String
    Function Decifrar(ByVal texto As String, ByVal chave As String) As String
End Interface
