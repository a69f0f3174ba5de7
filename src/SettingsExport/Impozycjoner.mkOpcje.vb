' Creates starter PDF templates and loads saved settings files into the options form. The two PDF
' generators write files with DynamicPDF only when the target folder holds no PDF, so existing
' templates are never overwritten. They take the document metadata from the options form's text
' boxes as they stand at call time, so loading document info first puts the saved values into the
' PDFs. The three loaders share one file format: the first line gives a record count, followed by
' that many lines, and each reader is closed in a Finally block.
Imports System.IO
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports Imposition
Imports Impozycjoner

Namespace SettingsExport
Partial Module SettingsFileWriter
    ''' <summary>
    ''' Builds a gray millimetre grid, first at 5669.28 pt square into Szablony\PDF and then at
    ''' 1417.32 pt square into Szablony\AI. Only DirectoryNotFoundException is caught, so any other
    ''' error from Draw or the form propagates to the caller.
    ''' </summary>
    Public Sub GenerateGridPdfs()
        Try
            If Not Directory.Exists(BasePath & "\Szablony\PDF\") Then
                Directory.CreateDirectory(BasePath & "\Szablony\PDF\")
            End If
            ' The grid is drawn only when the folder has no *.pdf at all, whatever the existing
            ' files are named.
            If Directory.GetFiles(BasePath & "\Szablony\PDF\", "*.pdf").Length = 0 Then
                Dim document As Document
                Dim myWidth As Single
                Dim myHeight As Single
                document = New Document()
                ' 5669.28 pt is 2000 mm at 72/25.4 points per millimetre.
                myWidth = 5669.28F
                myHeight = 5669.28F
                Dim page As Page = New Page(myWidth, myHeight, 0)
                Dim color As CmykColor = New CmykColor(0, 0, 0, 0.3F)
                ' The shared field ImpositionHelper.PageIndexA serves as the loop counter, so it
                ' holds the last loop value after this method returns. Every 5 units a 0.1 pt
                ' hairline is drawn. Multiplying by 2.8346456692913384 turns millimetres into
                ' points, so 10 becomes 28.35 pt.
                For ImpositionHelper.PageIndexA = 0 To myWidth Step 5
                    page.Elements.Add(New Line(ImpositionHelper.PageIndexA * 2.8346456692913384, 0, ImpositionHelper.PageIndexA * 2.8346456692913384, myHeight + 0.0, 0.1F, color))
                Next
                ' A 0.3 pt line is laid over every second hairline, so each centimetre is marked
                ' more heavily.
                For ImpositionHelper.PageIndexA = 0 To myWidth Step 10
                    page.Elements.Add(New Line(ImpositionHelper.PageIndexA * 2.8346456692913384, 0, ImpositionHelper.PageIndexA * 2.8346456692913384, myHeight + 0.0, 0.3F, color))
                Next
                For ImpositionHelper.PageIndexA = 0 To myHeight + 0 Step 5
                    page.Elements.Add(New Line(0, ImpositionHelper.PageIndexA * 2.8346456692913384, myWidth + 0.0, ImpositionHelper.PageIndexA * 2.8346456692913384, 0.1F, color))
                Next
                For ImpositionHelper.PageIndexA = 0 To myHeight + 0 Step 10
                    page.Elements.Add(New Line(0, ImpositionHelper.PageIndexA * 2.8346456692913384, myWidth + 0.0, ImpositionHelper.PageIndexA * 2.8346456692913384, 0.3F, color))
                Next
                document.Pages.Add(page)
                ' Author, title and subject come from the options form, so they match whatever
                ' LoadDocumentInfo or the user last put there.
                document.Author = Form_Opcje.TextBoxX_Autor.Text
                document.Title = Form_Opcje.TextBoxX_Tytul.Text
                document.Subject = Form_Opcje.TextBoxX_Temat.Text
                ' Keywords come from Messages here, not from the form's keywords box.
                document.Keywords = Messages.txtMakieta_przykladowa
                document.Producer = My.Settings.docProducer
                document.Creator = My.Settings.docCreator
                document.Draw(BasePath & "\Szablony\PDF\" & Messages.txtSiatka_centymetrowa & ".pdf")
            End If
        Catch e As DirectoryNotFoundException
            Console.WriteLine(e.Message)
        End Try
        Try
            If Not Directory.Exists(BasePath & "\Szablony\AI\") Then
                Directory.CreateDirectory(BasePath & "\Szablony\AI\")
            End If
            ' The AI folder is also checked only for *.pdf, and the file written to it is a PDF.
            If Directory.GetFiles(BasePath & "\Szablony\AI\", "*.pdf").Length = 0 Then
                Dim document As Document
                Dim myWidth As Single
                Dim myHeight As Single
                document = New Document()
                ' 1417.32 pt is a 500 mm square.
                myWidth = 1417.32F
                myHeight = 1417.32F
                Dim page As Page = New Page(myWidth, myHeight, 0)
                Dim color As CmykColor = New CmykColor(0, 0, 0, 0.3F)
                For ImpositionHelper.PageIndexA = 0 To myWidth Step 5
                    page.Elements.Add(New Line(ImpositionHelper.PageIndexA * 2.8346456692913384, 0, ImpositionHelper.PageIndexA * 2.8346456692913384, myHeight + 0.0, 0.1F, color))
                Next
                For ImpositionHelper.PageIndexA = 0 To myWidth Step 10
                    page.Elements.Add(New Line(ImpositionHelper.PageIndexA * 2.8346456692913384, 0, ImpositionHelper.PageIndexA * 2.8346456692913384, myHeight + 0.0, 0.3F, color))
                Next
                For ImpositionHelper.PageIndexA = 0 To myHeight + 0 Step 5
                    page.Elements.Add(New Line(0, ImpositionHelper.PageIndexA * 2.8346456692913384, myWidth + 0.0, ImpositionHelper.PageIndexA * 2.8346456692913384, 0.1F, color))
                Next
                For ImpositionHelper.PageIndexA = 0 To myHeight + 0 Step 10
                    page.Elements.Add(New Line(0, ImpositionHelper.PageIndexA * 2.8346456692913384, myWidth + 0.0, ImpositionHelper.PageIndexA * 2.8346456692913384, 0.3F, color))
                Next
                document.Pages.Add(page)
                document.Author = Form_Opcje.TextBoxX_Autor.Text
                document.Title = Form_Opcje.TextBoxX_Tytul.Text
                document.Subject = Form_Opcje.TextBoxX_Temat.Text
                document.Keywords = Messages.txtMakieta_przykladowa
                document.Producer = My.Settings.docProducer
                document.Creator = My.Settings.docCreator
                document.Draw(BasePath & "\Szablony\AI\" & Messages.txtSiatka_centymetrowa & ".pdf")
            End If
        Catch e As DirectoryNotFoundException
            Console.WriteLine(e.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The first line gives the row count k. Each of the next k lines must split on whitespace into
    ''' at least five fields. Those fields fill grid columns 0 to 4.
    ''' </summary>
    Public Sub LoadPlateSizes()
        Dim reader As IO.StreamReader = New IO.StreamReader(BasePath & "\Rozmiary_plyt.ini")
        Try
        dim k as integer=1
        dim i As Integer = 1
        ' The count line is converted implicitly to Integer, so a non-numeric first line throws
        ' here.
        k=reader.ReadLine()
        ' data(k) has k+1 slots and slot 0 is never used. File line i goes to grid row i-1.
        Dim data(k) As String
        ' With a count of 0 the grid is emptied and the loop does not run.
        Form_Opcje.DGWX_RozmiaryPlyt.RowCount = k
        For i = 1 To k
            data(i) = reader.readline
            ' If the file has fewer lines than the count, ReadLine returns Nothing and Split
            ' throws. A line with fewer than five fields throws on the row indexing below.
            Dim row() As String = data(i).Split
            Form_Opcje.DGWX_RozmiaryPlyt.Item(0, i - 1).Value = row(0)
            Form_Opcje.DGWX_RozmiaryPlyt.Item(1, i - 1).Value = row(1)
            Form_Opcje.DGWX_RozmiaryPlyt.Item(2, i - 1).Value = row(2)
            Form_Opcje.DGWX_RozmiaryPlyt.Item(3, i - 1).Value = row(3)
            Form_Opcje.DGWX_RozmiaryPlyt.Item(4, i - 1).Value = row(4)
        Next
        Finally
            reader.Close()
        End Try
    End Sub
    Public Sub LoadDocumentInfo()
        Dim reader As IO.StreamReader = New IO.StreamReader(BasePath & "\Doc_properites.ini")
        Try
        Dim i As Integer = 1
        Dim k As Integer
        k = reader.ReadLine()
        Dim lines(k) As String
        For i = 1 To k
            lines(i) = reader.ReadLine()
        Next

        With Form_Opcje
            .TextBoxX_Tytul.Text = lines(1)
            .TextBoxX_Autor.Text = lines(2)
            .TextBoxX_Temat.Text = lines(3)
            .TextBoxX_Keywords.Text = lines(4)
        End With
        Finally
            reader.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Same format as the plate sizes file. Columns 0 to 2 are copied as text, and columns 3 and 4
    ''' are flags.
    ''' </summary>
    Public Sub LoadPaperSizes()
        Dim reader As IO.StreamReader = New IO.StreamReader(BasePath & "\Rozmiary_papierow.ini")
        Try
        Dim iterator As Integer = 1
        Dim j As Integer = 1
        iterator = reader.ReadLine()
        Dim data(iterator) As String
        Form_Opcje.DGWX_RozmiaryPapierow.RowCount = iterator
        For j = 1 To iterator
            data(j) = reader.ReadLine()
            Dim row() As String = data(j).Split
            Form_Opcje.DGWX_RozmiaryPapierow.Item(0, j - 1).Value = row(0)
            Form_Opcje.DGWX_RozmiaryPapierow.Item(1, j - 1).Value = row(1)
            Form_Opcje.DGWX_RozmiaryPapierow.Item(2, j - 1).Value = row(2)
            ' A field that is exactly "*" sets the check box, and any other value clears it. For
            ' example, "A4 210 297 * -" gives True, False.
            If row(3) = "*" Then
                Form_Opcje.DGWX_RozmiaryPapierow.Item(3, j - 1).Value = True
            Else
                Form_Opcje.DGWX_RozmiaryPapierow.Item(3, j - 1).Value = False
            End If
            If row(4) = "*" Then
                Form_Opcje.DGWX_RozmiaryPapierow.Item(4, j - 1).Value = True
            Else
                Form_Opcje.DGWX_RozmiaryPapierow.Item(4, j - 1).Value = False
            End If
        Next
        Finally
            reader.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Writes a 700 mm by 5 mm control strip to Szablony_mono\PDF\Pasek_kontrolny.pdf, but only if
    ''' that folder has no PDFs yet.
    ''' </summary>
    Public Sub GenerateColorBarPdf()
        Try
            If Not Directory.Exists(BasePath & "\Szablony_mono\PDF\") Then
                Directory.CreateDirectory(BasePath & "\Szablony_mono\PDF\")
            End If
            If Directory.GetFiles(BasePath & "\Szablony_mono\PDF\", "*.pdf").Length = 0 Then
                Dim document As Document
                Dim myWidth As Single
                Dim myHeight As Single
                document = New Document()
                ' 1984.248 pt is 700 mm and 14.1732 pt is 5 mm.
                myWidth = 1984.248F
                myHeight = 14.1732F
                Dim page As Page = New Page(myWidth, myHeight, 0)
                Dim color1, color2, color3, color4 As ceTe.DynamicPDF.Color
                ' These are pure cyan, magenta, yellow and black at full strength.
                color1 = New CmykColor(1, 0, 0, 0)
                color2 = New CmykColor(0, 1, 0, 0)
                color3 = New CmykColor(0, 0, 1, 0)
                color4 = New CmykColor(0, 0, 0, 1)
                ' Seven 283.464 pt (100 mm) patches run edge to edge. Each x offset is the
                ' previous one plus 283.464, and the colours cycle C, M, Y, K, C, M, Y.
                page.Elements.Add(New PageElements.Rectangle(0, 0, 283.464F, 14.1732F, 0, color1))
                page.Elements.Add(New PageElements.Rectangle(283.464F, 0, 283.464F, 14.1732F, 0, color2))
                page.Elements.Add(New PageElements.Rectangle(566.928F, 0, 283.464F, 14.1732F, 0, color3))
                page.Elements.Add(New PageElements.Rectangle(850.392F, 0, 283.464F, 14.1732F, 0, color4))
                page.Elements.Add(New PageElements.Rectangle(1133.856F, 0, 283.464F, 14.1732F, 0, color1))
                page.Elements.Add(New PageElements.Rectangle(1417.32F, 0, 283.464F, 14.1732F, 0, color2))
                page.Elements.Add(New PageElements.Rectangle(1700.784F, 0, 283.464F, 14.1732F, 0, color3))
                Dim path As PageElements.Path
                ' A closed yellow triangle is centred on the strip. Its base runs from 986.4547 to
                ' 997.7933 pt at the bottom edge, about 4 mm wide. Its apex is at 992.124 pt, half
                ' of 1984.248, and 5.66928 pt (2 mm) up. It sits inside the black patch, which
                ' spans 850.392 to 1133.856.
                path = New PageElements.Path(986.4547F, 14.1732F, color3, color3, 0, ceTe.DynamicPDF.LineStyle.Solid, True)
                path.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(992.124F, 5.66928F))
                path.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(997.7933F, 14.1732F))
                page.Elements.Add(path)
                document.Pages.Add(page)
                document.Author = Form_Opcje.TextBoxX_Autor.Text
                document.Title = Form_Opcje.TextBoxX_Tytul.Text
                document.Subject = Form_Opcje.TextBoxX_Temat.Text
                ' Unlike the grid PDFs, the keywords here are a fixed literal rather than a
                ' Messages entry.
                document.Keywords = "Makieta przykładowa"
                document.Producer = My.Settings.docProducer
                document.Creator = My.Settings.docCreator
                document.Draw(BasePath & "\Szablony_mono\PDF\Pasek_kontrolny.pdf")
            End If
        Catch e As DirectoryNotFoundException
            Console.WriteLine(e.Message)
        End Try
    End Sub
End Module
End Namespace
