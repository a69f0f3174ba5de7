' Maps a piece of display text to its counterpart for the language stored in
' My.Settings.AppLanguage, using LookupText to fetch the language names and every key and
' replacement string. Translate is the only entry point. It starts from the input unchanged, then
' runs three independent language checks. In each matching branch it compares the input against a
' fixed series of looked-up keys and swaps in the paired looked-up replacement. Nothing is cached
' between calls, so each call repeats every lookup it reaches, and input that matches no key, or a
' language that matches no check, comes back as given.
Imports Resources2.StringTable

Namespace PrintLayout
Partial Module SheetLayout

    ''' <summary>
    ''' Returns either text itself or the LookupText result paired with a key that text equals. Any
    ''' string can be passed, because unmatched input falls through every test and is returned
    ''' untouched.
    ''' </summary>
    Public Function Translate(ByVal text As String) As String

        ' label carries the default result. Starting it at text is what makes unknown input and
        ' unknown languages return the input, because every later step only overwrites label on an
        ' exact match.
        Dim label As String = text

        ' For this language the branch assigns text again, so its output is the same as the
        ' default path and no key table is consulted.
        If My.Settings.AppLanguage = LookupText(&H457C) Then
            label = text
        End If


        ' The three language checks are separate If blocks rather than ElseIf, so each re-reads
        ' the setting and makes its own LookupText call. If two of the compared language lookups
        ' ever produced the same value, more than one block would run and the later block's
        ' assignments would stand.
        If My.Settings.AppLanguage = LookupText(&HC346) Then
            ' Each test compares against text, not label. A translated result is therefore never
            ' looked up again, even if it equals another key. All tests run on every call, so if
            ' two keys matched the same input, the last assignment would win. Every test is a
            ' separate LookupText call, so one translation makes dozens of lookups.
            If text = LookupText(&H19F94) Then
                ' Worked case: with AppLanguage equal to LookupText(&HC346) and text equal to
                ' LookupText(&H19F94), label becomes LookupText(&H19F70) here and normally stays
                ' so through the remaining tests.
                label = LookupText(&H19F70)
            End If
            If text = LookupText(&H19FE0) Then
                label = LookupText(&H19FBC)
            End If
            ' This key and the next one keep the same replacements in the later language block, so
            ' these two inputs produce identical output in both languages.
            If text = LookupText(&H1A01A) Then
                label = LookupText(&H1A008)
            End If
            If text = LookupText(&H1A03E) Then
                label = LookupText(&H1A02C)
            End If
            If text = LookupText(&H1A066) Then
                label = LookupText(&H1A050)
            End If
            If text = LookupText(&H1A092) Then
                label = LookupText(&H1A07C)
            End If
            If text = LookupText(&H1A0BE) Then
                label = LookupText(&H1A0A8)
            End If
            If text = LookupText(&H1A0EA) Then
                label = LookupText(&H1A0D4)
            End If
            If text = LookupText(&H1A11A) Then
                label = LookupText(&H1A100)
            End If
            If text = LookupText(&H1A14E) Then
                label = LookupText(&H1A134)
            End If
            If text = LookupText(&H1A182) Then
                label = LookupText(&H1A168)
            End If
            If text = LookupText(&H1A1B6) Then
                label = LookupText(&H1A19C)
            End If
            ' Pairing is purely positional: each If holds a key and the assignment under it holds
            ' that key's replacement. Adding an entry means adding both, and both language blocks
            ' list their keys in the same order.
            If text = LookupText(&H1A206) Then
                label = LookupText(&H1A1D0)
            End If
            If text = LookupText(&H1A270) Then
                label = LookupText(&H1A23A)
            End If
            If text = LookupText(&H1A2BE) Then
                label = LookupText(&H1A2A4)
            End If
            If text = LookupText(&H1A2F2) Then
                label = LookupText(&H1A2D8)
            End If
            If text = LookupText(&H1A326) Then
                label = LookupText(&H1A30C)
            End If
            If text = LookupText(&H1A35A) Then
                label = LookupText(&H1A340)
            End If
            If text = LookupText(&H1A3AA) Then
                label = LookupText(&H1A374)
            End If
            If text = LookupText(&H1A414) Then
                label = LookupText(&H1A3DE)
            End If
            If text = LookupText(&H1A46E) Then
                label = LookupText(&H1A448)
            End If
            If text = LookupText(&H1A4BA) Then
                label = LookupText(&H1A494)
            End If
            If text = LookupText(&H1A506) Then
                label = LookupText(&H1A4E0)
            End If
            If text = LookupText(&H1A552) Then
                label = LookupText(&H1A52C)
            End If
            If text = LookupText(&H1A59E) Then
                label = LookupText(&H1A578)
            End If
            If text = LookupText(&H1A5EA) Then
                label = LookupText(&H1A5C4)
            End If
            If text = LookupText(&H1A636) Then
                label = LookupText(&H1A610)
            End If
            If text = LookupText(&H1A682) Then
                label = LookupText(&H1A65C)
            End If
            If text = LookupText(&H1A6CE) Then
                label = LookupText(&H1A6A8)
            End If
            If text = LookupText(&H1A71A) Then
                label = LookupText(&H1A6F4)
            End If
            If text = LookupText(&H1A766) Then
                label = LookupText(&H1A740)
            End If
            If text = LookupText(&H1A7B2) Then
                label = LookupText(&H1A78C)
            End If
            If text = LookupText(&H1A81E) Then
                label = LookupText(&H1A7D8)
            End If
            If text = LookupText(&H1A88A) Then
                label = LookupText(&H1A864)
            End If
            If text = LookupText(&H1A8D6) Then
                label = LookupText(&H1A8B0)
            End If
            If text = LookupText(&H1A922) Then
                label = LookupText(&H1A8FC)
            End If
            If text = LookupText(&H1A96E) Then
                label = LookupText(&H1A948)
            End If
            ' Last key of this language's table. The = operator needs the whole string to match,
            ' so input with extra spaces or other surrounding characters is not translated.
            If text = LookupText(&H1A9C2) Then
                label = LookupText(&H1A994)
            End If

        End If


        ' This branch tests the same keys in the same order as the previous one but mostly assigns
        ' different replacements. The input vocabulary is therefore shared, and only the outputs
        ' differ per language.
        If My.Settings.AppLanguage = LookupText(&H44EC) Then


            ' Worked case: for text equal to LookupText(&H19F94), this language yields
            ' LookupText(&H1A9F0), whereas the previous branch would have yielded
            ' LookupText(&H19F70).
            If text = LookupText(&H19F94) Then
                label = LookupText(&H1A9F0)
            End If
            If text = LookupText(&H19FE0) Then
                label = LookupText(&H1AA1C)
            End If
            If text = LookupText(&H1A01A) Then
                ' Same replacement as the previous branch assigns for this key; the next test does
                ' likewise.
                label = LookupText(&H1A008)
            End If
            If text = LookupText(&H1A03E) Then
                label = LookupText(&H1A02C)
            End If
            If text = LookupText(&H1A066) Then
                label = LookupText(&H1AA48)
            End If
            If text = LookupText(&H1A092) Then
                label = LookupText(&H1AA60)
            End If
            If text = LookupText(&H1A0BE) Then
                label = LookupText(&H1AA78)
            End If
            If text = LookupText(&H1A0EA) Then
                label = LookupText(&H1AA90)
            End If
            If text = LookupText(&H1A11A) Then
                label = LookupText(&H1AAA8)
            End If
            If text = LookupText(&H1A14E) Then
                label = LookupText(&H1AAC2)
            End If
            If text = LookupText(&H1A182) Then
                label = LookupText(&H1AADC)
            End If
            If text = LookupText(&H1A1B6) Then
                label = LookupText(&H1AAF6)
            End If
            If text = LookupText(&H1A206) Then
                label = LookupText(&H1AB10)
            End If
            If text = LookupText(&H1A270) Then
                label = LookupText(&H1AB4C)
            End If
            If text = LookupText(&H1A2BE) Then
                label = LookupText(&H1AB88)
            End If
            If text = LookupText(&H1A2F2) Then
                label = LookupText(&H1ABA2)
            End If
            If text = LookupText(&H1A326) Then
                label = LookupText(&H1ABBC)
            End If
            If text = LookupText(&H1A35A) Then
                label = LookupText(&H1ABD6)
            End If
            If text = LookupText(&H1A3AA) Then
                label = LookupText(&H1ABF0)
            End If
            If text = LookupText(&H1A414) Then
                label = LookupText(&H1AC2C)
            End If
            If text = LookupText(&H1A46E) Then
                label = LookupText(&H1AC68)
            End If
            If text = LookupText(&H1A4BA) Then
                label = LookupText(&H1AC8E)
            End If
            If text = LookupText(&H1A506) Then
                label = LookupText(&H1ACB4)
            End If
            If text = LookupText(&H1A552) Then
                label = LookupText(&H1ACDA)
            End If
            If text = LookupText(&H1A59E) Then
                label = LookupText(&H1AD00)
            End If
            If text = LookupText(&H1A5EA) Then
                label = LookupText(&H1AD26)
            End If
            If text = LookupText(&H1A636) Then
                label = LookupText(&H1AD4C)
            End If
            If text = LookupText(&H1A682) Then
                label = LookupText(&H1AD72)
            End If
            If text = LookupText(&H1A6CE) Then
                label = LookupText(&H1AD98)
            End If
            If text = LookupText(&H1A71A) Then
                label = LookupText(&H1ADBE)
            End If
            If text = LookupText(&H1A766) Then
                label = LookupText(&H1ADE4)
            End If
            If text = LookupText(&H1A7B2) Then
                label = LookupText(&H1AE0A)
            End If
            If text = LookupText(&H1A81E) Then
                label = LookupText(&H1AE30)
            End If
            If text = LookupText(&H1A88A) Then
                label = LookupText(&H1AE88)
            End If
            If text = LookupText(&H1A8D6) Then
                label = LookupText(&H1AEAE)
            End If
            If text = LookupText(&H1A922) Then
                label = LookupText(&H1AED4)
            End If
            If text = LookupText(&H1A96E) Then
                label = LookupText(&H1AEFA)
            End If
            ' Final key. After it, label holds either the replacement from the last matching test
            ' or still the original text.
            If text = LookupText(&H1A9C2) Then
                label = LookupText(&H1AF20)
            End If

        End If

        ' No branch returns early or throws, so every call evaluates all three language checks
        ' before reaching this return.
        Return label

    End Function

    
End Module
End Namespace
