Imports DraviVio.CommonEntities.Library
Imports DraviVio.CommonEntities.Library.Enumerations
Imports Xunit

''' <summary>
''' Round-trips text through DES and TripleDES and checks what happens when a key or IV is missing
''' or wrong.
''' </summary>
Public Class EncryptionTests

    <Fact>
    Public Sub DESGivesBackTheTextWithTheSameKey()
        ' DES needs an 8-byte key.
        Dim key As Byte() = {1, 2, 3, 4, 5, 6, 7, 8}
        ' Encrypt should not hand back the plain ASCII bytes of the text.
        Dim data As Byte() = DESEncryption.Encrypt("123-45-6789", key)
        Assert.NotEqual("123-45-6789", Text.Encoding.ASCII.GetString(data))
        Assert.Equal("123-45-6789", DESEncryption.Decrypt(data, key))
    End Sub

    <Fact>
    Public Sub DESWithNoKeyGivesBackTheKeyItMade()
        ' A key of Nothing is expected to be filled in by Encrypt, so the same variable then works
        ' for Decrypt.
        Dim key As Byte() = Nothing
        Dim data As Byte() = DESEncryption.Encrypt("123-45-6789", key)
        Assert.Equal("123-45-6789", DESEncryption.Decrypt(data, key))
    End Sub

    <Fact>
    Public Sub TripleDESGivesBackTheTextWithTheSameKeyAndTheIVItMade()
        ' A Guid gives 16 bytes, which is a valid two-key TripleDES key length.
        Dim key As Byte() = Guid.NewGuid().ToByteArray()
        ' The IV starts as Nothing; Encrypt is expected to create one and return it through this
        ' variable.
        Dim iv As Byte() = Nothing
        Dim data As Byte() = TripleDESEncryption.Encrypt("123-45-6789", key, iv)
        Assert.NotNull(iv)
        Assert.Equal("123-45-6789", TripleDESEncryption.Decrypt(data, key, iv))
        ' Decrypting with no IV gives Nothing rather than throwing.
        Assert.Null(TripleDESEncryption.Decrypt(data, key, Nothing))
    End Sub

    <Fact>
    Public Sub AccentedTextComesBackUnchanged()
        Dim iv As Byte() = Nothing
        Dim key As Byte() = Guid.NewGuid().ToByteArray()
        ' The text encoding used must keep non-ASCII characters intact in both algorithms.
        Assert.Equal("Zoë Müller", TripleDESEncryption.Decrypt(TripleDESEncryption.Encrypt("Zoë Müller", key, iv), key, iv))
        Dim key8 As Byte() = {1, 2, 3, 4, 5, 6, 7, 8}
        Assert.Equal("Zoë Müller", DESEncryption.Decrypt(DESEncryption.Encrypt("Zoë Müller", key8), key8))
    End Sub

    <Fact>
    Public Sub AWrongKeyGivesCannotDecrypt()
        Dim iv As Byte() = {1, 2, 3, 4, 5, 6, 7, 8}
        ' These ASCII strings are exactly 24 bytes each, so both are full-length TripleDES keys.
        Dim data As Byte() = TripleDESEncryption.Encrypt("123-45-6789", Text.Encoding.ASCII.GetBytes("a 24-byte TripleDES key!"), iv)
        ' Unlike a missing IV, a wrong key is expected to raise ApplicationException with the
        ' message "Cannot Decrypt".
        Assert.Equal("Cannot Decrypt", Assert.Throws(Of ApplicationException)(Function() TripleDESEncryption.Decrypt(data, Text.Encoding.ASCII.GetBytes("another 24-byte TDES key"), iv)).Message)
        Dim data8 As Byte() = DESEncryption.Encrypt("123-45-6789", Text.Encoding.ASCII.GetBytes("8bytekey"))
        Assert.Equal("Cannot Decrypt", Assert.Throws(Of ApplicationException)(Function() DESEncryption.Decrypt(data8, Text.Encoding.ASCII.GetBytes("otherkey"))).Message)
    End Sub
End Class

''' <summary>
''' Shared fixture: feature 410 conflicts with 411, and Video plans 21, 22 and 23 have priorities 2,
''' 1 and the default.
''' </summary>
Public Class RulesTests

    Private Shared Function MakeRules() As Rules
        Dim conflict As New Rules.ConflictFeatureRule("410")
        conflict.AddToConflictingFeatures("411")
        Dim conflicts As New Dictionary(Of String, Rules.ConflictFeatureRule) From {{"410", conflict}}
        Dim priorities As New Dictionary(Of String, Rules.ServicePlanPriority) From {
            {"21", New Rules.ServicePlanPriority("21", GWYCategory.Video, 2)},
            {"22", New Rules.ServicePlanPriority("22", GWYCategory.Video, 1)},
            {"23", New Rules.ServicePlanPriority("23", GWYCategory.Video, Rules.ServicePlanPriority.DEFAULT_PRIORITY)}}
        Return New Rules(conflicts, priorities)
    End Function

    <Fact>
    Public Sub ConflictingFeaturesComeFromTheListAsFeatureIDs()
        Dim rules As Rules = MakeRules()
        ' Conflicts come back with the FeatureGroup prefix 4, so "411" becomes "4411"; an unknown
        ' feature gives Nothing.
        Assert.Equal(New List(Of String) From {"4411"}, rules.GetConflictingFeatures("410"))
        Assert.Null(rules.GetConflictingFeatures("499"))
    End Sub

    <Fact>
    Public Sub TheLowerPriorityNumberWins()
        Dim rules As Rules = MakeRules()
        ' Plan 22 (priority 1) beats 21 (priority 2).
        Assert.Equal("22", rules.PriorityServicePlan("21", "22"))
        ' Unknown plan 99 is ignored.
        Assert.Equal("22", rules.GetPriorityServicePlan(New List(Of String) From {"21", "22", "99"}))
        ' A plan at DEFAULT_PRIORITY alone does not count, so the result is an empty string.
        Assert.Equal("", rules.GetPriorityServicePlan(New List(Of String) From {"23"}))
        Assert.Equal("22", rules.GetPriorityServicePlan(GWYCategory.Video))
    End Sub

    <Fact>
    Public Sub APlanWithAPriorityWinsOverOneWithout()
        Dim rules As Rules = MakeRules()
        ' 99 has no priority entry, so 22 wins.
        Assert.Equal("22", rules.PriorityServicePlan("99", "22"))
        ' Neither plan has a priority entry, so the first argument is returned.
        Assert.Equal("98", rules.PriorityServicePlan("98", "99"))
    End Sub
End Class
