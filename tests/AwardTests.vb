''' <summary>
''' Checks the CQ DX and CQ USA-CA award windows against small sets of cards and log entries. Each
''' test starts the program on them, opens the award from the main menu and reads the counts back
''' from the award's grids and labels.
''' </summary>
Public Class AwardTests
    Inherits Ui

    <Fact>
    Public Sub CqDxCountsCountriesAndBandsByMode()
        ' Afghanistan is the first country of the list, so its row is row 0.
        StartWith(MakeCards("YA1AB_20240101_0800_20M_SSB.PNG", "K1ABC_20240315_1420_20M_SSB.PNG", "W5XYZ_20240316_0900_40M_CW.PNG",
                            "IK2AAA_20230101_1200_20M_FT8.PNG", "KH6QQ_20240315_1000_15M_SSB.PNG", "VE3'W1AW_20240101_1111_10M_CW.PNG"))
        Main.mnuCqDx.PerformClick()
        Dim award As frmCqDx = Global.eQSLShow.My.MyProject.Forms.frmCqDx

        ' Mixed counts five countries from six cards, since K1ABC and W5XYZ are both United
        ' States. On 20M, YA1AB, K1ABC and IK2AAA give 3, and W5XYZ alone gives 40M its 1.
        award.btnMixed.PerformClick()
        Assert.Equal("Valid/Worked: 340/5", award.gridTotal(1, 0).Value)
        Assert.Equal("Afghanistan", award.grdCqDx(0, 0).Value)
        Assert.Equal("C", award.grdCqDx(5, 0).Value)
        ' Band totals sit one column to the right: 20M (grid column 5) in column 6, 40M in 4.
        Assert.Equal(3, award.gridTotal(6, 0).Value)
        Assert.Equal(1, award.gridTotal(4, 0).Value)

        ' CW keeps W5XYZ and VE3'W1AW (2, none on 20M), phone the three SSB cards (3, two on 20M),
        ' and digital only the FT8 card (1).
        award.btnCw.PerformClick()
        Assert.Equal("Valid/Worked: 340/2", award.gridTotal(1, 0).Value)
        Assert.Equal(0, award.gridTotal(6, 0).Value)
        award.btnPhone.PerformClick()
        Assert.Equal("Valid/Worked: 340/3", award.gridTotal(1, 0).Value)
        Assert.Equal(2, award.gridTotal(6, 0).Value)
        award.btnDigital.PerformClick()
        Assert.Equal("Valid/Worked: 340/1", award.gridTotal(1, 0).Value)
        Assert.Equal(1, award.gridTotal(6, 0).Value)
    End Sub

    <Fact>
    Public Sub CqDxStopsAtABandOutsideTheAward()
        StartWith(MakeCards("K1ABC_20240315_1420_70CM_SSB.PNG"))
        Main.mnuCqDx.PerformClick()
        Dim award As frmCqDx = Global.eQSLShow.My.MyProject.Forms.frmCqDx

        ' A 70CM card makes the count report "Band Not Found", and the totals cell is left empty.
        Run(Sub() award.btnMixed.PerformClick())

        Assert.Equal({"Band Not Found"}, Messages)
        Assert.Null(award.gridTotal(1, 0).Value)
    End Sub

    <Fact>
    Public Sub CqUsaCaCountsEachWorkedCountyOnce()
        Dim folder As String = MakeCards("K1ABC_20240315_1420_20M_SSB.PNG")
        ' Log entries count even when their card is not in the folder. Travis, TX is worked twice
        ' but kept once, Marin, CA once, and entries with "*" as state or county add nothing, so 2
        ' counties in all.
        WriteLog("K1ABC_20240315_1420_20M_SSB.PNG;TX_Travis_K1_5_*", "W5XYZ_20240316_0900_40M_CW.PNG;TX_Travis_W5_4_*",
                 "K6AA_20240316_0900_40M_CW.PNG;CA_Marin_*_*_*", "W5ZZ_20240316_0900_40M_CW.PNG;TX_*_*_*_*", "KH6QQ_20240315_1000_15M_SSB.PNG;*_*_*_*_*")
        StartWith(folder)

        Main.mnuCqUsaCa.PerformClick()
        Dim award As frmCqUsaCa = Global.eQSLShow.My.MyProject.Forms.frmCqUsaCa

        Assert.Equal(50, award.grdCqUsaCa.RowCount)
        Assert.Equal("Valid/Worked: " & Glob.TotalCounties & "/2", award.lblTotal.Text)
        For Each row As DataGridViewRow In award.grdCqUsaCa.Rows
            Select Case CStr(row.Cells(0).Value)
                Case "TX"
                    Assert.Equal({"Texas", 1, 255}, {row.Cells(1).Value, row.Cells(2).Value, row.Cells(3).Value})
                Case "CA"
                    Assert.Equal({"California", 1, 58}, {row.Cells(1).Value, row.Cells(2).Value, row.Cells(3).Value})
                Case Else
                    Assert.Equal(0, row.Cells(2).Value)
            End Select
        Next
    End Sub

End Class
