' The page correction window (Form_Koryguj) opened on the main window's job table: its crop margins.
Public Class CropCorrectionTests
    <Fact>
    Public Sub WithTheNetSizeLockedAHorizontalMarginMovesTheOtherOne()
        Run(Sub()
                Dim g = MainWindow()
                Dim d = Folder("koryguj-blokada"), src = MakePdf(d, "a.pdf", 105, 148, 105, 148)
                LoadPdf(g, src)
                Dim t = DefaultForm("Form_Koryguj")
                t.Show()
                Application.DoEvents()
                Try
                    ' Unlocked, a 5 mm left margin narrows the net width to 100 of the page's 105.
                    C(t, "NUD_Crop_Hnl").Value = 5
                    Assert.Equal(100.0, CDbl(C(t, "NUD_HNetto").Value), 1)
                    ' Locked, the net width stays and the opposite margin takes up each change.
                    C(t, "sb_Blokada").Value = True
                    C(t, "NUD_Crop_Hnp").Value = 3
                    Assert.Equal({3.0, 2.0}, {CDbl(C(t, "NUD_Crop_Hnp").Value), CDbl(C(t, "NUD_Crop_Hnl").Value)})
                    C(t, "NUD_Crop_Hnl").Value = 4
                    Assert.Equal({4.0, 1.0}, {CDbl(C(t, "NUD_Crop_Hnl").Value), CDbl(C(t, "NUD_Crop_Hnp").Value)})
                    Assert.Equal(100.0, CDbl(C(t, "NUD_HNetto").Value), 1)
                Finally
                    t.Close()
                End Try
            End Sub)
    End Sub
End Class
