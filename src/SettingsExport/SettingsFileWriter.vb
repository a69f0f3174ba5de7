Namespace SettingsExport
Partial Module SettingsFileWriter

    ''' <summary>
    ''' A Module's members are implicitly Shared, so each field below is one program-wide value; any
    ''' form that changes one changes it for every other reader at once.
    ''' </summary>
    Public StatusText As String = ""
    Public LastMessage As String = ""
    Public IsEnabled As Boolean = True
    Public IsImporting As Boolean = False
    Public IsOffline As Boolean = False
    Public RetryCount As Integer = 0

    Public Counter As Integer

    ''' <summary>
    ''' An upper bound of 1 in each dimension gives each of these four arrays 2 by 2 cells, indexed
    ''' 0 to 1 on both axes.
    ''' </summary>
    Public ColumnStartX(1, 1) As Single
    Public ColumnStepX(1, 1) As Single
    Public RowStartY(1, 1) As Single
    Public RowStepY(1, 1) As Single

    ''' <summary>
    ''' Both fields are set before ShowDialog blocks, so they already hold these forms for any code
    ''' that reads them while the dialog is open. The return value is read from promptForm after the
    ''' dialog closes, not from the form actually shown. Whatever sets promptForm.DialogResult
    ''' during the modal loop therefore decides the result.
    ''' </summary>
    Public Function ShowFormDialog(ByVal promptForm As Form, ByVal callerForm As Form) As DialogResult
        SizeSourceForm = callerForm
        ResultForm = promptForm
        Show_1poziom_form.Size = callerForm.Size
        Show_1poziom_form.ShowDialog()
        ShowFormDialog = promptForm.DialogResult
    End Function
    Public Scale As Single
    Public Angle As Single
    Public Brightness As Single
    Public Contrast As Single
    Public ActiveSetNumber As Integer
    Public IsLocked As Boolean

    Public IsActive As Boolean = True
    Public SizeSourceForm As Form
    Public ResultForm As Form

    Public PendingText As String = ""
    Public SecondaryText As String = ""
    Public TitleText As String = ""
    Public NoteText As String = ""
    Public ExtraText As String = ""
    Public FooterText As String = ""
    Public PrefixText As String = ""
    Public SuffixText As String = ""
    Public CaptionText As String = ""
    Public LabelText As String = ""
    Public HintText As String = ""
    Public HeaderText As String = ""
    Public Plik_LangId As String
    ' The layout lists read under these names are the ones stored from Kod_default:
    ' the 12-page list as HeaderText, the saddle-stitch spine list as CaptionText.
    Public ReadOnly Property MiddleText() As String
        Get
            Return HeaderText
        End Get
    End Property
    Public ReadOnly Property NotebookSpines() As String
        Get
            Return CaptionText
        End Get
    End Property
    ' The spot ink names of the strip colours, as LoadStripSettings stores them.
    Public ReadOnly Property SpotNames() As String()
        Get
            Return StripSpotNames
        End Get
    End Property
    ' Top margins of the odd and even side, set by ImpositionHelper.
    Public OddPageTopMargin As Single
    Public EvenPageTopMargin As Single
    Public ItemCount As Integer
    Public UiCulture As System.Globalization.CultureInfo
    Public IsLoaded As Boolean
    Public SheetHeight As Single
    Public SheetWidth As Single
    Public ExtraValue As Integer
    Public Padding As Integer
    Public MinValue As Integer = 0
    Public MaxValue As Integer = 0
    Public StepValue As Integer = 0
    Public LastIndex As Integer = 0
    Public IsHighlighted As Boolean = False
    Public PageRotation As Integer = 0

    Public DisplayName As String
    Public ProductName As String
    Public CompanyName As String
    Public ReferenceCode As String

    Public Acceleration As Single = 0
    Public Velocity As Single = 0

    ''' <summary>
    ''' Upper bound 12 gives 13 slots, 0 to 12. The same index addresses one strip across all seven
    ''' Strip arrays, so they must be resized and filled together.
    ''' </summary>
    Public StripCyan(12) As Integer

    Public StripMagenta(12) As Integer
    Public StripYellow(12) As Integer
    Public StripBlack(12) As Integer
    Public StripIsSpot(12) As Boolean
    Public StripSpotNames(12) As String
    ''' <summary>
    ''' Byte limits each tint to 0 through 255; assigning a larger Integer throws an
    ''' OverflowException.
    ''' </summary>
    Public StripTint(12) As Byte
    ''' <summary>
    ''' Keys are enumerated in the order of the default string comparer, which is culture-sensitive.
    ''' Adding a key that already exists throws, while assigning through the indexer replaces the
    ''' value.
    ''' </summary>
    Public PaperSizes As New SortedDictionary(Of String, String)
    Public ColorDefinitions As New SortedDictionary(Of String, String)
    Public ResourceMap As New SortedDictionary(Of String, String)

    ''' <summary>
    ''' Both online checks search this key case-insensitively for each downloaded serial, so a
    ''' serial that appears anywhere inside it counts as a match.
    ''' </summary>
    Public ActivationKey As String = ""
    Public BindingKind As Integer


    Public IsRegistered As Boolean = False
    Public IsTrial As Boolean = False
    Public IsExpired As Boolean = False
    Public DieCutGapVertical As Single = 0
    Public DieCutGapHorizontal As Single = 0
    Public GridColumns As Integer = 0
    Public GridRows As Integer = 0
    Public LayoutName As String = ""
    Public CurrentOpenMode As String = ""
    Public StyleName As String = ""
    Public ModeName As String = ""

    Public MarginLeft As Single
    Public MarginTop As Single
    Public MarginRight As Single
    Public MarginBottom As Single
    Public LineSpacing As Single = 0
    Public CharSpacing As Single = 0
    Public DetailLevel As String

    Public OddPageLeftMargin As Single = 0
    Public OddPageRightMargin As Single = 0
    Public BlurRadius As Single = 0
    Public OddPageBottomMargin As Single = 0
    Public EvenPageLeftMargin As Single = 0
    Public EvenPageRightMargin As Single = 0
    Public DurationSeconds As Single = 0
    Public EvenPageBottomMargin As Single = 0
    Public StripWidth As Single = 0

    ''' <summary>
    ''' Bounds (0, 4) give one row of five labels.
    ''' </summary>
    Public ButtonLabels(0, 4) As String

    ''' <summary>
    ''' The signature fits EventHandler, so ApplyTheme can attach it to GotFocus and, through
    ''' relaxed delegates, to MouseClick. SendKeys.Send sends the looked-up key sequence to the
    ''' active application.
    ''' </summary>
    Public Sub SendKeystroke(ByVal sender As Object, ByVal e As EventArgs)
        SendKeys.Send(Resources2.StringTable.LookupText(&H2CCFC))
    End Sub

    ''' <summary>
    ''' The downloaded text is a space-separated list of entries, each split on '*'. The last 10
    ''' characters of the first part, after a Replace, form a serial, and the last character of the
    ''' second part is a licence letter. For example, "XY0123456789*P" gives "0123456789" before the
    ''' Replace and licence "P".
    ''' </summary>
    Public Sub CheckOnlineLicense()

        Dim stream As System.IO.Stream
        Dim reader As System.IO.StreamReader
        Dim response As String = ""

        Try
            Windows.Forms.Cursor.Current = Cursors.WaitCursor
            ' GetResponse throws on a network or HTTP failure, which sends control to the Catch
            ' before the counter is reset.
            stream = System.Net.WebRequest.Create(Resources2.StringTable.LookupText(&H2D0A6)).GetResponse.GetResponseStream
            reader = New System.IO.StreamReader(stream)
            response = reader.ReadToEnd          '' Odczytuje stream
            reader.Close()
            stream.Close()

            ' The run counter is zeroed only once the whole response has been read, so it counts
            ' consecutive failed runs.
            My.Settings.LicznikUruchomienBezInternetu = 0
            My.Settings.Save()

            Dim entries() As String = response.Split(" "c)
            Dim index As Integer = 0
            For index = 0 To (entries.GetLength(0) - 1)   '' tablice

                ' An entry without '*' yields a single part, so parts(1) throws and the Catch
                ' counts the run as if the connection had failed.
                Dim parts() As String = entries(index).Split("*"c)

                ''wyszukanie serialu 
                Dim serial As String = Right(parts(0), 10)  ''  bierze zawsze to co posiada 10 znakow z prawej algorytm
                serial = serial.Replace(Resources2.StringTable.LookupText(&H294E), "")

                ''wyszukanie licencji
                Dim licencja As String = Right(parts(1), 1)  ''  bierze zawsze 1 znak z prawej algorytm

                ' InStr returns a 1-based position or 0. The serial is matched case-insensitively,
                ' and the licence letter is matched case-sensitively against _licenseType. The
                ' block fires only when the serial is found and the letter is absent.
                If InStr(ActivationKey, serial, CompareMethod.Text) > 0 AndAlso InStr(Form_Glowna._licenseType, licencja, CompareMethod.Binary) = 0 Then
                    '' Wymuszone wyjście - jeżeli serial został znaleziony w stringu z internetu - pokazuje: MyMessageBox
                    Form_Glowna.Hide()
                    SplashScreen1.Hide()
                    MyMessageBox.ShowDialog()
                    ' Leaving the Try skips the remaining entries and the Save below, and the
                    ' method ends after the message box closes.
                    Exit Try
                End If
            Next
            My.Settings.Save()

        Catch ex As Exception
            ' Each failure adds one to the counter, so after three failed runs in a row it holds
            ' 3.
            My.Settings.LicznikUruchomienBezInternetu = My.Settings.LicznikUruchomienBezInternetu + 1
            My.Settings.BrakInternetu = True
            My.Settings.Save()
        End Try

    End Sub

    Public Sub CheckForUpdates()
        Dim stream As System.IO.Stream
        Dim reader As System.IO.StreamReader
        Dim versionText As String = ""
        Dim infoText As String = ""
        Dim response As String = ""
        ' Only Major and Minor are used, so version 2.5.3 compares as 2.5, and a change only in
        ' build or revision never counts as newer.
        Dim currentVersion As Version = New Version(My.Application.Info.Version.Major, My.Application.Info.Version.Minor)
        ' Starting equal to currentVersion keeps the later comparisons false unless the assignment
        ' from the downloaded tokens succeeds.
        Dim latestVersion As Version = currentVersion

        If Form_Opcje.SB_Aktualizacje.Value = True Then
            Try
                Windows.Forms.Cursor.Current = Cursors.WaitCursor
                Using webResponse As System.Net.WebResponse = System.Net.WebRequest.Create(Resources2.StringTable.LookupText(&H2D0A6)).GetResponse
                    stream = webResponse.GetResponseStream
                    reader = New System.IO.StreamReader(stream)
                    response = reader.ReadToEnd          '' Odczytuje stream
                    reader.Close()
                End Using

                ' CInt throws on a non-numeric token. Control then goes to the Catch with
                ' latestVersion still equal to currentVersion, so no dialog is shown.
                latestVersion = New Version(CInt(Imposition.ImpositionHelper.ReadFirstToken(versionText)), CInt(Imposition.ImpositionHelper.ReadLastToken(versionText)))
                Form_ONowejWersji.TextBox_info.Text = infoText
                ' This Save runs before BrakInternetu is cleared, so the cleared flag is only
                ' persisted by a later Save.
                My.Settings.Save() '' dla bezpieczeństwa ;)
                My.Settings.BrakInternetu = False
                ''wyszukanie licencji
                Dim entries() As String = response.Split(" "c)
                Dim index As Integer = 0
                For index = 0 To (entries.GetLength(0) - 1)   '' tablice

                    Dim parts() As String = entries(index).Split("*"c)

                    Dim serial As String = Right(parts(0), 10)  ''  bierze zawsze to co posiada 10 znakow z prawej algorytm
                    serial = serial.Replace(Resources2.StringTable.LookupText(&H294E), "")

                    Dim licencja As String = Right(parts(1), 1)  ''  bierze zawsze 1 znak z prawej algorytm

                    ' This repeats the licence test of CheckOnlineLicense, but here a found letter
                    ' clears the flag. A matching serial with a missing letter takes the ElseIf
                    ' branch instead.
                    If InStr(ActivationKey, serial, CompareMethod.Text) > 0 AndAlso InStr(Form_Glowna._licenseType, licencja, CompareMethod.Binary) > 0 Then
                        My.Settings.BrakInternetu = False
                    ElseIf InStr(ActivationKey, serial, CompareMethod.Text) > 0 Then
                        My.Settings.BrakInternetu = True
                        My.Settings.Save()
                        ' Leaving here skips the version comparison, so for that key no update
                        ' dialog appears even when a newer version was read.
                        Exit Try    '' powoduje wyjście z funkcji.
                    End If
                Next
                If currentVersion < latestVersion Then

                    Form_ONowejWersji.ShowDialog()

                End If

                My.Settings.Save()

            Catch ex As Exception
                ' latestVersion differs from currentVersion here only when the failure came after
                ' its assignment, for example while parsing the entries.
                If currentVersion < latestVersion Then

                    Form_ONowejWersji.ShowDialog()

                End If

                My.Settings.Save()
            End Try

        End If


    End Sub

    ''' <summary>
    ''' KolorInterfejsu values 1 to 4 set the colours; any other value leaves the control's colours
    ''' unchanged. The call recurses into each child before the type checks, so the button settings
    ''' below override the colours that the recursion gave that child.
    ''' </summary>
    Public Sub ApplyTheme(ByVal target As Control)


        If My.Settings.KolorInterfejsu = 1 Then
            target.BackColor = Form_Glowna.ColorBlack : target.ForeColor = Form_Glowna.ColorWhite ''  CZARNY
        End If
        If My.Settings.KolorInterfejsu = 2 Then
            target.BackColor = Form_Glowna.ColorWhite : target.ForeColor = Form_Glowna.ColorBlack ''  BIAŁY
        End If
        If My.Settings.KolorInterfejsu = 3 Then
            target.BackColor = Form_Glowna.ColorSilver : target.ForeColor = Form_Glowna.ColorBlack
        End If
        If My.Settings.KolorInterfejsu = 4 Then
            target.BackColor = Form_Glowna.ColorWhite : target.ForeColor = Form_Glowna.ColorBlack ''  BIAŁY
        End If


        If target.HasChildren Then
            Dim child As Control
            For Each child In target.Controls
                ApplyTheme(child)


                ' The check compares the exact runtime type name, so a subclass reports a
                ' different name and is not matched.
                If child.GetType.ToString = Resources2.StringTable.LookupText(&H2D112) Then

                    Dim button As DevComponents.DotNetBar.ButtonX = CType(child, DevComponents.DotNetBar.ButtonX)


                    ' In theme 4, ColorTable is changed only when Zestaw is 1 or 2; any other
                    ' Zestaw keeps the button's current table.
                    If My.Settings.KolorInterfejsu = 4 Then
                        If My.Settings.Zestaw = 2 Then
                            button.ColorTable = 3
                        End If
                        If My.Settings.Zestaw = 1 Then
                            button.ColorTable = 1
                        End If

                        button.Checked = False
                        button.BackColor = Color.Gainsboro

                    Else
                        button.ColorTable = 8


                        button.Checked = True
                        button.BackColor = Color.Transparent
                    End If
                End If

                If child.GetType.ToString = Resources2.StringTable.LookupText(&H2D154) Then


                    ' Handlers are added on every call and never removed here. Theming the same
                    ' controls twice therefore sends the keystroke twice per click or focus.
                    AddHandler child.MouseClick, AddressOf SendKeystroke
                    AddHandler child.GotFocus, AddressOf SendKeystroke

                End If


            Next child
        End If

    End Sub
    ''' <summary>
    ''' The colour rules and recursion match ApplyTheme, but buttons always become transparent,
    ''' Checked is left as it is, and no handlers are attached.
    ''' </summary>
    Public Sub ApplyTransparentTheme(ByVal target As Control)


        If My.Settings.KolorInterfejsu = 1 Then
            target.BackColor = Form_Glowna.ColorBlack : target.ForeColor = Form_Glowna.ColorWhite ''  CZARNY
        End If
        If My.Settings.KolorInterfejsu = 2 Then
            target.BackColor = Form_Glowna.ColorWhite : target.ForeColor = Form_Glowna.ColorBlack ''  BIAŁY
        End If
        If My.Settings.KolorInterfejsu = 3 Then
            target.BackColor = Form_Glowna.ColorSilver : target.ForeColor = Form_Glowna.ColorBlack
        End If
        If My.Settings.KolorInterfejsu = 4 Then
            target.BackColor = Form_Glowna.ColorWhite : target.ForeColor = Form_Glowna.ColorBlack ''  BIAŁY
        End If


        If target.HasChildren Then
            Dim child As Control
            For Each child In target.Controls
                ApplyTransparentTheme(child)
                If child.GetType.ToString = Resources2.StringTable.LookupText(&H2D112) Then
                    Dim button As DevComponents.DotNetBar.ButtonX = CType(child, DevComponents.DotNetBar.ButtonX)
                    If My.Settings.KolorInterfejsu = 4 Then
                        button.BackColor = Color.Transparent
                        If My.Settings.Zestaw = 2 Then
                            button.ColorTable = 3
                        End If
                        If My.Settings.Zestaw = 1 Then
                            button.ColorTable = 1
                        End If
                    Else
                        button.BackColor = Color.Transparent
                        button.ColorTable = 8
                    End If

                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Returns the text after the last comma, so "A4,210,297" gives "297". Text without a comma
    ''' comes back whole, and a trailing comma yields the empty segment after it.
    ''' </summary>
    Public Function GetLastSegment(ByVal text As String) As String


        Dim parts() As String = text.Split(CChar(","))
        GetLastSegment = parts(parts.GetUpperBound(0))
    End Function
End Module
End Namespace
