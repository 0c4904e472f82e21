''' <summary>
''' Starts the splash form on a fresh copy of the shipped databases and checks that no message box
''' appears, that data loaded, and that the edit buttons reveal the lists.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub Start_reads_every_shipped_database_and_shows_the_lists()
        Fresh_Data()
        Using ans As New Answers(), frm As New mdsplash()
            frm.Show()
            ' Answers records every message box shown during Show, so an empty list means start
            ' raised none.
            Assert.Empty(ans.Messages)
            Assert.True(intData_Ports_Records >= 7)
            Assert.True(Dialog_Totals(Dialog_Types.BRIEFING_DIALOGS_MISSION_LEADIN) > 0)
            Assert.NotNull(Photo_People(24))

            frm.btnEdit_Servers.PerformClick()
            Assert.True(frm.lstServers.Visible)
            frm.btnEdit_Missions.PerformClick()
            Assert.True(frm.lstMissions.Visible And frm.btnNew.Visible)
        End Using
    End Sub

End Class
