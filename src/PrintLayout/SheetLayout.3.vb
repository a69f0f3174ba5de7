Imports Resources2

Namespace PrintLayout
Partial Module SheetLayout
    ''' <summary>
    ''' Returns phrase translated for the language in My.Settings.AppLanguage, or phrase unchanged when that
    ''' language or the phrase has no entry. The settings value is read once per block, so a
    ''' language change takes effect on the next call.
    ''' </summary>
    Public Function LocalizeString(ByVal phrase As String) As String
        ' Starting from phrase makes phrase the result whenever no comparison below matches, so unknown
        ' phrases and unknown language values come back as given.
        Dim result = phrase

        ' This block only reassigns phrase, so for this language every phrase passes through unchanged.
        If My.Settings.AppLanguage = StringTable.LookupText(17788) Then
            ' Since result already holds phrase here, matching this language leaves the return
            ' value as given, and the later language checks still run because they are separate
            ' Ifs rather than ElseIf branches.
            result = phrase

        End If

        ' The checks in each block are separate Ifs, not ElseIf, so every one runs even after a
        ' match. If two entries ever held the same text, the later assignment would win.
        If My.Settings.AppLanguage = StringTable.LookupText(49990) Then
            ' Comparison with = is exact under the default Option Compare Binary, so a phrase
            ' differing only in case or spacing is not translated.
            If phrase = StringTable.LookupText(106352) Then
                ' Each row pairs one compared entry with one result entry: when AppLanguage equals
                ' entry 49990 and phrase equals entry 106352, result becomes entry 106388, and if
                ' no later row matches, that text is returned.
                result = StringTable.LookupText(106388)
            End If
            If phrase = StringTable.LookupText(106428) Then
                ' Rows test phrase rather than result, so text that an earlier row produced is
                ' never matched and translated a second time by a later row in the same call.
                result = StringTable.LookupText(106464)
            End If
            If phrase = StringTable.LookupText(106504) Then
                ' The matching row in the 17644 block reuses this result key unchanged, so
                ' changing the text of entry 106522 changes the output for both languages at once.
                result = StringTable.LookupText(106522)
            End If
            If phrase = StringTable.LookupText(106540) Then
                result = StringTable.LookupText(106558)
            End If
            If phrase = StringTable.LookupText(106576) Then
                result = StringTable.LookupText(106598)
            End If
            If phrase = StringTable.LookupText(106620) Then
                result = StringTable.LookupText(106642)
            End If
            If phrase = StringTable.LookupText(106664) Then
                result = StringTable.LookupText(106686)
            End If
            If phrase = StringTable.LookupText(106708) Then
                result = StringTable.LookupText(106730)
            End If
            If phrase = StringTable.LookupText(106752) Then
                ' Rows act independently, so their order affects the outcome only when a compared
                ' entry shares its text with another row's compared entry in the same block.
                result = StringTable.LookupText(106778)
            End If
            If phrase = StringTable.LookupText(106804) Then
                result = StringTable.LookupText(106830)
            End If
            If phrase = StringTable.LookupText(106856) Then
                result = StringTable.LookupText(106882)
            End If
            If phrase = StringTable.LookupText(106908) Then
                result = StringTable.LookupText(106934)
            End If
            If phrase = StringTable.LookupText(106960) Then
                ' A phrase that matches no row in this block passes through every If, so result
                ' keeps the value set at the top and the phrase comes back unchanged.
                result = StringTable.LookupText(107014)
            End If
            If phrase = StringTable.LookupText(107066) Then
                result = StringTable.LookupText(107120)
            End If
            If phrase = StringTable.LookupText(107172) Then
                result = StringTable.LookupText(107198)
            End If
            If phrase = StringTable.LookupText(107224) Then
                result = StringTable.LookupText(107250)
            End If
            If phrase = StringTable.LookupText(107276) Then
                result = StringTable.LookupText(107302)
            End If
            If phrase = StringTable.LookupText(107328) Then
                result = StringTable.LookupText(107354)
            End If
            If phrase = StringTable.LookupText(107380) Then
                result = StringTable.LookupText(107434)
            End If
            If phrase = StringTable.LookupText(107486) Then
                result = StringTable.LookupText(107540)
            End If
            If phrase = StringTable.LookupText(107592) Then
                ' Each row compares against whatever LookupText returns on that call, so editing
                ' the table text for a compared entry changes which phrase this row accepts
                ' without any code change.
                result = StringTable.LookupText(107630)
            End If
            If phrase = StringTable.LookupText(107668) Then
                result = StringTable.LookupText(107706)
            End If
            If phrase = StringTable.LookupText(107744) Then
                result = StringTable.LookupText(107782)
            End If
            If phrase = StringTable.LookupText(107820) Then
                result = StringTable.LookupText(107858)
            End If
            If phrase = StringTable.LookupText(107896) Then
                result = StringTable.LookupText(107934)
            End If
            If phrase = StringTable.LookupText(107972) Then
                result = StringTable.LookupText(108010)
            End If
            If phrase = StringTable.LookupText(108048) Then
                result = StringTable.LookupText(108086)
            End If
            If phrase = StringTable.LookupText(108124) Then
                result = StringTable.LookupText(108162)
            End If
            If phrase = StringTable.LookupText(108200) Then
                result = StringTable.LookupText(108238)
            End If
            If phrase = StringTable.LookupText(108276) Then
                result = StringTable.LookupText(108314)
            End If
            If phrase = StringTable.LookupText(108352) Then
                result = StringTable.LookupText(108390)
            End If
            If phrase = StringTable.LookupText(108428) Then
                result = StringTable.LookupText(108466)
            End If
            If phrase = StringTable.LookupText(108504) Then
                ' This block and the 17644 block stay paired by result key. For example, result
                ' entry 108574 here is also produced there, from compared entry 110128.
                result = StringTable.LookupText(108574)
            End If
            If phrase = StringTable.LookupText(108644) Then
                result = StringTable.LookupText(108682)
            End If
            If phrase = StringTable.LookupText(108720) Then
                result = StringTable.LookupText(108758)
            End If
            If phrase = StringTable.LookupText(108796) Then
                result = StringTable.LookupText(108834)
            End If
            If phrase = StringTable.LookupText(108872) Then
                result = StringTable.LookupText(108910)
            End If
            If phrase = StringTable.LookupText(108948) Then
                ' After this last row, control leaves the block and still evaluates the 17644
                ' language test, so a miss costs every comparison in the matched block plus the
                ' remaining language checks.
                result = StringTable.LookupText(108994)
            End If

        End If


        ' This block uses the same result entries as the block above, row for row, but mostly with
        ' different entries to compare phrase against. Adding a phrase means adding a row to each block
        ' with matching result keys.
        If My.Settings.AppLanguage = StringTable.LookupText(17644) Then
            ' Under this language the rows compare phrase against their own entries: phrase equal
            ' to entry 109040 yields entry 106388, the same output the first block gives for entry
            ' 106352.
            If phrase = StringTable.LookupText(109040) Then
                result = StringTable.LookupText(106388)
            End If
            If phrase = StringTable.LookupText(109084) Then
                result = StringTable.LookupText(106464)
            End If
            ' This row and the next compare against the same entries as the block above, unlike
            ' the rest of this block.
            If phrase = StringTable.LookupText(106504) Then
                ' Because this compared entry is the same as in the first block, phrase equal to
                ' entry 106504 gives entry 106522 under either language, while most other rows
                ' accept different input text per language.
                result = StringTable.LookupText(106522)
            End If
            If phrase = StringTable.LookupText(106540) Then
                result = StringTable.LookupText(106558)
            End If
            If phrase = StringTable.LookupText(109128) Then
                ' A phrase taken from the first block's compared entries, such as entry 106576,
                ' matches here only if its text equals entry 109128, so under this language it
                ' would otherwise be returned unchanged.
                result = StringTable.LookupText(106598)
            End If
            If phrase = StringTable.LookupText(109152) Then
                result = StringTable.LookupText(106642)
            End If
            If phrase = StringTable.LookupText(109176) Then
                result = StringTable.LookupText(106686)
            End If
            If phrase = StringTable.LookupText(109200) Then
                result = StringTable.LookupText(106730)
            End If
            If phrase = StringTable.LookupText(109224) Then
                result = StringTable.LookupText(106778)
            End If
            If phrase = StringTable.LookupText(109250) Then
                result = StringTable.LookupText(106830)
            End If
            If phrase = StringTable.LookupText(109276) Then
                result = StringTable.LookupText(106882)
            End If
            If phrase = StringTable.LookupText(109302) Then
                result = StringTable.LookupText(106934)
            End If
            If phrase = StringTable.LookupText(109328) Then
                result = StringTable.LookupText(107014)
            End If
            If phrase = StringTable.LookupText(109388) Then
                result = StringTable.LookupText(107120)
            End If
            If phrase = StringTable.LookupText(109448) Then
                result = StringTable.LookupText(107198)
            End If
            If phrase = StringTable.LookupText(109474) Then
                result = StringTable.LookupText(107250)
            End If
            If phrase = StringTable.LookupText(109500) Then
                result = StringTable.LookupText(107302)
            End If
            If phrase = StringTable.LookupText(109526) Then
                result = StringTable.LookupText(107354)
            End If
            If phrase = StringTable.LookupText(109552) Then
                ' Result keys in this block follow the first block's row order, so comparing the
                ' two blocks row by row shows at once whether a result key has been dropped or
                ' mismatched.
                result = StringTable.LookupText(107434)
            End If
            If phrase = StringTable.LookupText(109612) Then
                result = StringTable.LookupText(107540)
            End If
            If phrase = StringTable.LookupText(109672) Then
                result = StringTable.LookupText(107630)
            End If
            If phrase = StringTable.LookupText(109710) Then
                result = StringTable.LookupText(107706)
            End If
            If phrase = StringTable.LookupText(109748) Then
                result = StringTable.LookupText(107782)
            End If
            If phrase = StringTable.LookupText(109786) Then
                result = StringTable.LookupText(107858)
            End If
            If phrase = StringTable.LookupText(109824) Then
                result = StringTable.LookupText(107934)
            End If
            If phrase = StringTable.LookupText(109862) Then
                result = StringTable.LookupText(108010)
            End If
            If phrase = StringTable.LookupText(109900) Then
                result = StringTable.LookupText(108086)
            End If
            If phrase = StringTable.LookupText(109938) Then
                result = StringTable.LookupText(108162)
            End If
            If phrase = StringTable.LookupText(109976) Then
                result = StringTable.LookupText(108238)
            End If
            If phrase = StringTable.LookupText(110014) Then
                result = StringTable.LookupText(108314)
            End If
            If phrase = StringTable.LookupText(110052) Then
                result = StringTable.LookupText(108390)
            End If
            If phrase = StringTable.LookupText(110090) Then
                result = StringTable.LookupText(108466)
            End If
            If phrase = StringTable.LookupText(110128) Then
                ' As in the first block, a match does not stop the search: the remaining rows
                ' still call LookupText and compare, but only an equal entry can reassign result.
                result = StringTable.LookupText(108574)
            End If
            If phrase = StringTable.LookupText(110216) Then
                result = StringTable.LookupText(108682)
            End If
            If phrase = StringTable.LookupText(110254) Then
                result = StringTable.LookupText(108758)
            End If
            If phrase = StringTable.LookupText(110292) Then
                result = StringTable.LookupText(108834)
            End If
            If phrase = StringTable.LookupText(110330) Then
                result = StringTable.LookupText(108910)
            End If
            If phrase = StringTable.LookupText(110368) Then
                ' This is the last assignment that can change result. Once the block ends, result
                ' is returned as it stands, whether it holds a translation or the original phrase.
                result = StringTable.LookupText(108994)
            End If

        End If

        ' Each call reads up to about eighty table entries, since the language check and every
        ' phrase comparison call LookupText again.
        Return result
    End Function

End Module
End Namespace
