Imports System.IO
Imports Xunit

''' <summary>
''' Tests of the profile file that the Profiles list reads and Save appends to
''' </summary>
Public Class ProfileFileTests

    ''' <summary>
    ''' Each call gives a new random name in the temp folder, so no test shares a file or reads one
    ''' left by an earlier run.
    ''' </summary>
    Private Function newFilePath() As String
        Return Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    End Function

    <Fact>
    Public Sub TwoSavesReadBackBothInOrder()
        Dim fileName As String = newFilePath()
        Dim first As New PersonalProfile("Ann", "Lee")
        first.BirthDate = New Date(1990, 4, 2)
        first.ZipCode = 2134
        first.BloodType = PersonalProfile.enumBloodType.ABnegative
        Try
            serializeClass(New ArrayList From {first}, fileName)
            ' This second save goes to the same path, and the test expects it to be appended after
            ' the first, which the count of two and the order checks confirm.
            serializeClass(New ArrayList From {New PersonalProfile("Bob", "Ray")}, fileName)

            Dim profiles As ArrayList = deSerializeClass(fileName)
            Assert.Equal(2, profiles.Count)
            Dim read As PersonalProfile = CType(profiles(0), PersonalProfile)
            Assert.Equal("Ann", read.FirstName)
            Assert.Equal("Lee", read.LastName)
            Assert.Equal(New Date(1990, 4, 2), read.BirthDate)
            ' The zip 2134 is stored as a number, so no leading zero survives the round trip.
            Assert.Equal(2134L, read.ZipCode)
            Assert.Equal(PersonalProfile.enumBloodType.ABnegative, read.BloodType)
            Assert.Equal("Bob", CType(profiles(1), PersonalProfile).FirstName)
        Finally
            ' Finally removes the temp file even when an assertion fails.
            File.Delete(fileName)
        End Try
    End Sub

    <Fact>
    Public Sub ReadingWithNoFileGivesAnEmptyList()
        ' The path is never created, so a missing file must give an empty list rather than an
        ' error.
        Assert.Empty(deSerializeClass(newFilePath()))
    End Sub

    <Fact>
    Public Sub FullNameAndFullAddressJoinTheirFields()
        Dim profile As New PersonalProfile("Ann", "Lee")
        profile.StreetAddress = "1 Main St"
        profile.City = "Boston"
        profile.ZipCode = 2134
        profile.State = "MA"

        Assert.Equal("Ann Lee", profile.GetFullName())
        ' Street, city, zip and state are joined in that order, one space apart.
        Assert.Equal("1 Main St Boston 2134 MA", profile.GetFullAddress())
    End Sub

End Class
