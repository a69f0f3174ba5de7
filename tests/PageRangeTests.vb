' The page ranges typed into the tools' range boxes, as the tools read them when the user presses their run button.
Public Class PageRangeTests
    <Fact>
    Public Sub Powielacz_RefusesARangeSegmentThatIsNoNumber()
        WithTool("Dodatkowe_Powielacz",
            Sub(t)
                Dim d = Folder("zakres-bledny"), src = MakePdf(d, "a.pdf", 100, 100, 200, 200, 150, 150)
                Pick(t, "Button_Otworz", src)
                C(t, "SB_ZakresStron").Value = True
                ' A lone dash and a semicolon pass the box's character check; each is refused with the range message.
                For Each typed In {"-", "2;3"}
                    Seen.Clear()
                    C(t, "TextBox_Zakres").Text = typed
                    Assert.Empty(Job(d, Sub() Press(t, "Button_Obroc")))
                    Assert.Contains("txtBledna_wartosc_w_definicji_zakresu_stron " & typed, Dialogs())
                Next
            End Sub)
    End Sub
End Class
