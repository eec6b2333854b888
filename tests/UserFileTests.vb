' user.dat: UserFileSave (Module2.UserFileSave.vb) writes what UserFileRead
' (Module2.UserFileRead.vb) reads back.
<Collection("Program")>
Public Class UserFileTests

    <Fact>
    Public Sub SavedUserFileReadsBackTheSameLimits()
        ' TempDataFolder points strDir at a throwaway folder for the save and the read; being
        ' listed second, it is disposed first, so strDir is restored before the program closes.
        Using program As New StartedProgram(), folder As New TempDataFolder()
            TurretStowedLimits(ctlNorvinixLimitsSetup.Sector.Rear).CCW = 171
            BackStabilitiesStandard(BackStabilityIndex.Locked).dblLimits(BackStabilityPosition.StubLimit4) = 47
            BackStabilitiesStandard(BackStabilityIndex.Locked).dwSlewMinus = 66
            UserFileSave()
            ' Zeroing all three values after the save means the asserts can only pass if
            ' UserFileRead brings the saved values back.
            TurretStowedLimits(ctlNorvinixLimitsSetup.Sector.Rear).CCW = 0
            BackStabilitiesStandard(BackStabilityIndex.Locked).dblLimits(BackStabilityPosition.StubLimit4) = 0
            BackStabilitiesStandard(BackStabilityIndex.Locked).dwSlewMinus = 0
            UserFileRead()
            Assert.Equal(171.0, TurretStowedLimits(ctlNorvinixLimitsSetup.Sector.Rear).CCW)
            Assert.Equal(47.0, BackStabilitiesStandard(BackStabilityIndex.Locked).dblLimits(BackStabilityPosition.StubLimit4))
            Assert.Equal(66, BackStabilitiesStandard(BackStabilityIndex.Locked).dwSlewMinus)
        End Using
    End Sub

End Class
