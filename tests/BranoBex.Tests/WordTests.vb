''' <summary>
''' Tests the Word add-in's buttons. Edit Document toggles form-field protection, Check Spelling
''' proofs form fields and restores protection, and each Insert Jurat kind appends notarial text
''' after a state dialog. Documents are opened from the host's notation: one paragraph per line,
''' with fields written as {TYPE Name: result}. doc.ToString gives that notation back, joined with
''' line feeds, so tests compare whole texts. Session.Click closes or answers each window the click
''' opens and returns their titles, which is how the message boxes are checked.
''' </summary>
Public Class WordTests

    ''' <summary>
    ''' This is the protection mode the add-in applies and the tests expect in doc.ProtectionType.
    ''' </summary>
    Private Const Forms As Word.WdProtectionType = Word.WdProtectionType.wdAllowOnlyFormFields

    <Fact>
    Public Sub EditDocumentTogglesFormFieldProtectionKeepingResults()
        Dim office As Session = Session.Word()
        Dim doc As Word.Document = office.Open("Name: {FORMTEXT Text1: John}")
        Assert.Empty(office.Click("ribbon", "Edit Document"))
        Assert.Equal(Forms, doc.ProtectionType)
        ' Protecting must keep the text already typed into the field.
        Assert.Equal("John", doc.FormFields(0).Result)
        Assert.Equal(ADXMsoButtonState.adxMsoButtonDown, office.Control("toolbar", "Edit Document").State)
        Assert.Empty(office.Click("toolbar", "Edit Document"))
        Assert.Equal(Word.WdProtectionType.wdNoProtection, doc.ProtectionType)
        Assert.False(office.Control("ribbon", "Edit Document").Pressed)
    End Sub

    <Fact>
    Public Sub EditDocumentOnAPasswordProtectedDocumentShowsTheErrorAndResyncsTheButtons()
        Dim office As Session = Session.Word()
        Dim doc As Word.Document = office.Open("Name: {FORMTEXT Text1: John}")
        ' In Word's Protect, the True argument keeps field results and the password stops the
        ' add-in from unprotecting.
        doc.Protect(Forms, True, "secret")
        Assert.Equal({"Error Changing Editing Mode"}, office.Click("ribbon", "Edit Document"))
        Assert.Equal(Forms, doc.ProtectionType)
        Dim button As Object = office.Control("toolbar", "Edit Document")
        Assert.Equal({ADXMsoButtonState.adxMsoButtonDown, 1}, {button.State, button.Image})
        ' The tooltip still offers to unprotect, which matches the document staying locked.
        Assert.Equal("Click to un-protect the document and switch to full editing mode.", button.TooltipText)
    End Sub

    <Fact>
    Public Sub CheckSpellingProofsTheFormFieldsRepairsBrokenReferencesAndReprotects()
        Dim office As Session = Session.Word()
        ' Grammar is turned off, so the click runs a spelling-only check, as the message title and
        ' LastCheck show.
        office.Application.Options.CheckGrammarWithSpelling = False
        ' Text1 exists, but Text7 and Text8 have no matching field. Those references should become
        ' new text fields numbered on from the existing one (Text2 keeps "Jane"), while Text3
        ' drops the error text.
        Dim doc As Word.Document = office.Open("Name: {FORMTEXT Text1: John}", "See {REF Text1: John}, {REF Text7: Jane} and {REF Text8: Error! Reference source not found.}")
        ' In Word, -1 means True; the check is expected to clear NoProofing on the section and the
        ' field, and to set the field's language to US English.
        doc.Sections(0).Range.NoProofing = -1
        doc.FormFields(0).Range.NoProofing = -1
        doc.Protect(Forms, True)
        Assert.Equal({"Spell Check Complete"}, office.Click("toolbar", "Check Spelling"))
        Assert.Equal("spelling", doc.LastCheck)
        Assert.Equal(0, doc.Sections(0).Range.NoProofing)
        Assert.Equal({0, Word.WdLanguageID.wdEnglishUS}, {doc.FormFields(0).Range.NoProofing, doc.FormFields(0).Range.LanguageID})
        Assert.Equal("Name: {FORMTEXT Text1: John}" & vbLf & "See {REF Text1: John}, {FORMTEXT Text2: Jane} and {FORMTEXT Text3: }" & vbLf, doc.ToString())
        Assert.Equal(Forms, doc.ProtectionType)
    End Sub

    <Fact>
    Public Sub CheckSpellingWithGrammarOnRunsTheGrammarCheckAndLeavesNumberAndCheckBoxFieldsAlone()
        Dim office As Session = Session.Word()
        Dim doc As Word.Document = office.Open("Amount: {FORMTEXT Text1: 12}", "Agreed: {FORMCHECKBOX Check1: }")
        ' A number-type field keeps its NoProofing of -1 through the check, unlike the plain text
        ' field in the test above.
        doc.FormFields(0).TextInput.Type = Word.WdTextFormFieldType.wdNumberText
        doc.FormFields(0).Range.NoProofing = -1
        Assert.Equal({"Spell/Grammar Check Complete"}, office.Click("ribbon", "Check Spelling"))
        Assert.Equal("spelling and grammar", doc.LastCheck)
        Assert.Equal(-1, doc.FormFields(0).Range.NoProofing)
        ' The document was never protected, and it stays unprotected after the check.
        Assert.Equal(Word.WdProtectionType.wdNoProtection, doc.ProtectionType)
    End Sub

    <Theory>
    <InlineData("ribbon", "Affidavit or other sworn or affirmed declaration", "who swore or affirmed to me that the contents of said document are truthful")>
    <InlineData("toolbar", "Attorney-Principal", "before me {FORMTEXT Text6: } as Attorney in fact on behalf of {FORMTEXT Text7: }, the Principal,")>
    <InlineData("ribbon", "Individual with oath or affirmation", "before me {FORMTEXT Text6: }, who proved to me through satisfactory evidence of identification, to wit, {FORMTEXT Text7: [Describe with specificity the means of identification.]}, to be the signer of the foregoing document, and acknowledged")>
    <InlineData("toolbar", "Individual without oath or affirmation", "to be the signer of the foregoing document in my presence.")>
    <InlineData("toolbar", "Representative of business entity", ", as {FORMTEXT Text7: [Title]} on behalf of {FORMTEXT Text8: [Name of business entity]}, {FORMTEXT Text9: [Type of business entity]}, who proved")>
    Public Sub InsertJuratAppendsTheKindsTextOnANewPageAndReprotects(ByVal where As String, ByVal caption As String, ByVal kindText As String)
        Dim office As Session = Session.Word()
        Dim doc As Word.Document = office.Open("Signed: {FORMTEXT Text1: John}")
        doc.Protect(Forms, True)
        ' The dialog is answered with Florida, so the text should open with "State of Florida" on
        ' a new page after the existing paragraph.
        office.Click(where, caption, Session.ChooseState("Florida"))
        Dim text As String = doc.ToString()
        ' The new fields are numbered after the document's existing Text1, starting at Text2.
        Assert.StartsWith("Signed: {FORMTEXT Text1: John}" & vbLf & "<page break>" & vbLf & "State of Florida" & vbLf & "{FORMTEXT Text2: }, ss." & vbLf & vbLf & "On this {FORMTEXT Text3: } day of ", text)
        Assert.Contains(kindText, text)
        ' The identification placeholder is expected for every kind, not only the kind that shows
        ' it in its own text.
        Assert.Contains("[Describe with specificity the means of identification.]", text)
        Assert.Contains("_________________________________" & vbLf & vbTab & vbTab & "     [SEAL]" & vbTab & vbTab & vbTab & "      Notary Public" & vbLf, text)
        ' The commission field's number equals FormFields.Count, so it must be the last field in
        ' the document.
        Assert.EndsWith("My Commission expires: {FORMTEXT Text" & doc.FormFields.Count & ": }" & vbLf, text)
        Assert.Equal(Forms, doc.ProtectionType)
    End Sub

    <Fact>
    Public Sub ClosingTheStateDialogLeavesTheDocumentUntouched()
        Dim office As Session = Session.Word()
        Dim doc As Word.Document = office.Open("Signed: {FORMTEXT Text1: John}")
        Dim before As String = doc.ToString()
        ' No answer is passed, so Click closes the dialog, and nothing may be inserted.
        Assert.Equal({"Choose State"}, office.Click("toolbar", "Attorney-Principal"))
        Assert.Equal(before, doc.ToString())
    End Sub

    <Fact>
    Public Sub TheStateDialogPreselectsTheSavedStateAndNoChoiceKeepsIt()
        Dim office As Session = Session.Word()
        Dim doc As Word.Document = office.Application.Documents.Add()
        Dim preselected As New List(Of Object)
        office.Click("ribbon", "Affidavit or other sworn or affirmed declaration", Session.ChooseState("Massachusetts"))
        ' The second dialog should preselect the state saved by the first, and choosing nothing
        ' keeps it. For Massachusetts, the heading reads "Commonwealth of" rather than "State of".
        office.Click("ribbon", "Affidavit or other sworn or affirmed declaration", Session.ChooseState(Nothing, preselected))
        Assert.Equal({"Massachusetts"}, preselected)
        Assert.Equal(2, doc.ToString().Split({vbLf}, StringSplitOptions.None).Count(Function(line) line = "Commonwealth of Massachusetts"))
    End Sub

    <Fact>
    Public Sub ButtonsFollowTheActiveDocument()
        Dim office As Session = Session.Word()
        Dim names() As String = {"Edit Document", "Check Spelling", "Insert Jurat"}
        ' The array holds three ribbon controls followed by three toolbar controls, so index 0 is
        ' the ribbon's Edit Document and index 3 is the toolbar's.
        Dim controls() As Object = names.Select(Function(n) office.Control("ribbon", n)).Concat(names.Select(Function(n) office.Control("toolbar", n))).ToArray()
        Dim locked As Word.Document = office.Application.Documents.Add()
        locked.Protect(Forms, True)
        ' Opening an unprotected document makes it active, so every control is enabled and Edit
        ' Document shows unlocked.
        Dim other As Word.Document = office.Open("Plain text")
        Assert.All(controls, Sub(c) Assert.True(c.Enabled))
        Assert.Equal({False, ADXMsoButtonState.adxMsoButtonUp, 0, 0}, {controls(0).Pressed, controls(3).State, controls(0).Image, controls(3).Image})
        Assert.Equal("Click to re-protect the document and switch to form fill-out mode.", controls(3).TooltipText)

        ' With the protected document active again, both Edit Document copies show down with the
        ' lock image.
        other.Close()
        Assert.Equal({True, ADXMsoButtonState.adxMsoButtonDown, 1, 1}, {controls(0).Pressed, controls(3).State, controls(0).Image, controls(3).Image})

        locked.Close()
        ' With no document open, every control is disabled and the ribbon button is released.
        Assert.All(controls, Sub(c) Assert.False(c.Enabled))
        Assert.False(controls(0).Pressed)
    End Sub

End Class
