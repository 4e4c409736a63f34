''' <summary>
''' Holds one licence record: an expiry value typed as Object, the licensee name and the key text.
''' </summary>
Friend Structure KeyInformation
    Public expires As Object
    Public Licencee As String
    Public key As String
End Structure
