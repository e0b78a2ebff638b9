' Gives Word users command-bar and ribbon controls that switch the active document between full
' editing and form-fields-only protection, run a proofing pass that also repairs broken
' cross-references, and append one of five notary jurat pages. Each command-bar control and its
' ribbon twin call the same private routine, so both interfaces behave alike. UpdateButtonStatus
' reads the open-document count and the active document's protection and copies them into the
' controls' enabled, pressed, image and tooltip values. It runs on document open, new document,
' window activation and deactivation, and after every protection toggle. The proofing and jurat
' routines lift protection, edit the document, then restore form-fields protection. All Word
' access goes through WordApp.
Imports AddinExpress.MSO
Imports System.Windows.Forms

Partial Public Class AddinModule
    Public Sub New()
        MyBase.New()
        'This call is required by the Component Designer.
        InitializeComponent()
        'Please add any initialization code to the AddinInitialize event handler
    End Sub
    'WARNING! DO NOT MODIFY OR DELETE THE FOLLOWING "ADD-IN EXPRESS ADD-IN ID" COMMENT!
    'ADD-IN EXPRESS ADD-IN ID: 7981E7A5-EBEE-41FF-8FD9-FD02B4F9675F

    ' References Word on the host via an auto-casting property
    Public ReadOnly Property WordApp() As Word._Application
        Get
            ' HostApplication is handed back as the Word application interface by implicit
            ' conversion; each Word call in this class goes through this property, so every use
            ' reads the host's current state instead of a cached document.
            Return Me.HostApplication
        End Get
    End Property

    ''' <summary>
    ''' Copies the host's state into the six controls. With at least one document open, all of them
    ''' are enabled and the edit toggle shows whether the active document is protected; with none
    ''' open, they are disabled. Errors inside are logged and not rethrown, so the event handlers
    ''' below can call it whenever Word opens documents or switches windows.
    ''' </summary>
    Private Sub UpdateButtonStatus()
        Try
            ' The count is checked first because ActiveDocument is read below, and Word raises an
            ' error for ActiveDocument when no document is open.
            If WordApp.Documents.Count > 0 Then
                ' Enable the controls
                BranoBexEditButton.Enabled = True
                ' Each command-bar control and its ribbon counterpart are set together so the two
                ' interfaces show the same state.
                BranoBexRibbonEditButton.Enabled = True
                BranoBexCheckSpellingButton.Enabled = True
                BranoBexRibbonCheckSpellingButton.Enabled = True
                BranoBexRibbonInsertJuratGalleryButton.Enabled = True
                LorlaBexJuratPopup.Enabled = True

                ' Set the "pressed" status according to the document's protection status
                If WordApp.ActiveDocument().ProtectionType = Word.WdProtectionType.wdNoProtection Then
                    ' Document is full edit
                    BranoBexEditButton.State = AddinExpress.MSO.ADXMsoButtonState.adxMsoButtonUp
                    ' Image value 0 goes with the unprotected state and 1 with the protected
                    ' state, and the ribbon button below uses the same pairing.
                    BranoBexEditButton.Image = 0
                    BranoBexEditButton.TooltipText = "Click to re-protect the document and switch to form fill-out mode."

                    ' Pressed False shows full editing on the ribbon toggle; the else branch
                    ' treats every protection type other than none as protected.
                    BranoBexRibbonEditButton.Pressed = False
                    BranoBexRibbonEditButton.Image = 0
                Else
                    ' Document is Forms-only fill-out
                    BranoBexEditButton.State = AddinExpress.MSO.ADXMsoButtonState.adxMsoButtonDown
                    ' A document protected for comments, revisions or reading also lands in this
                    ' branch and shows as pressed; ProtectOrUnprotect would then remove that
                    ' protection, because it unprotects anything that is not unprotected.
                    BranoBexEditButton.Image = 1
                    BranoBexEditButton.TooltipText = "Click to un-protect the document and switch to full editing mode."

                    BranoBexRibbonEditButton.Pressed = True
                    BranoBexRibbonEditButton.Image = 1
                End If
            Else
                ' Disable the buttons
                BranoBexEditButton.Enabled = False

                ' Only the ribbon toggle has its pressed state cleared here; the command-bar
                ' button keeps the State, Image and tooltip set by the last document, but it is
                ' disabled and cannot be clicked.
                BranoBexRibbonEditButton.Enabled = False
                BranoBexRibbonEditButton.Pressed = False

                BranoBexCheckSpellingButton.Enabled = False
                BranoBexRibbonCheckSpellingButton.Enabled = False

                ' The jurat gallery and the command-bar jurat popup are disabled too, since the
                ' jurat routines read ActiveDocument directly and do not check the document count.
                BranoBexRibbonInsertJuratGalleryButton.Enabled = False
                LorlaBexJuratPopup.Enabled = False
            End If
        Catch ex As Exception
            ' Failures go to the application log only and are not shown; any controls set before
            ' the error keep their new values.
            My.Application.Log.WriteEntry("Could not update button status")
            My.Application.Log.WriteException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Flips the active document between no protection and form-fields-only protection, deciding
    ''' the direction from the current state alone: an unprotected document is protected for form
    ''' fields, and any other protection type is removed. With no document open it only refreshes
    ''' the buttons.
    ''' </summary>
    Private Sub ProtectOrUnprotect()
        Try
            ' The True passed to Protect below is Word's NoReset flag, so switching into fill-out
            ' mode keeps the values already typed into form fields instead of resetting them to
            ' their defaults.
            If WordApp.Documents.Count > 0 Then
                ' Toggle the ProtectionType
                If WordApp.ActiveDocument().ProtectionType = Word.WdProtectionType.wdNoProtection Then
                    'Protect the Document
                    WordApp.ActiveDocument.Protect(Word.WdProtectionType.wdAllowOnlyFormFields, True)
                Else
                    ' Unprotect the Document
                    WordApp.ActiveDocument.Unprotect()
                End If
            Else
                ' We have no documents open, thus nothing to do
            End If
        Catch ex As Exception
            ' Unprotect is called without a password, so a password-protected document raises an
            ' error that ends up here; the user sees the message and the log receives the full
            ' exception.
            MsgBox("Could not change the editing mode on the current document due to an error:" + vbNewLine + ex.Message, MsgBoxStyle.OkOnly, "Error Changing Editing Mode")
            My.Application.Log.WriteEntry("Could not change protection mode of the active document.")
            My.Application.Log.WriteException(ex)
        End Try
        ' Always update the button status, no matter what happened
        UpdateButtonStatus()
    End Sub

    ''' <summary>
    ''' Runs Word's spelling check, or spelling and grammar check, on the active document after
    ''' making sure body text and regular text form fields can be proofed. It then replaces
    ''' cross-reference fields that no longer resolve with text input fields, restores form-fields
    ''' protection if it had been lifted, and tells the user the check is complete. On any error it
    ''' restores protection where needed and shows an error message instead.
    ''' </summary>
    Private Sub RunSpellCheck()
        ' Declared outside the Try so the Catch block can read it; it starts False and becomes
        ' True only after Unprotect succeeds, so a failed Unprotect never leads to a re-protect
        ' attempt.
        Dim wasProtected As Boolean
        Try
            ' Run spell-checking on whatever documents are open
            If WordApp.Documents.Count > 0 Then
                ' Unprotect the document for the duration of the check
                ' Any protection type counts here. wasProtected remembers it so the document is
                ' protected again after the check and the field repair.
                If WordApp.ActiveDocument().ProtectionType <> Word.WdProtectionType.wdNoProtection Then
                    WordApp.ActiveDocument.Unprotect()
                    ' Set after Unprotect and not before, so the flag means this call actually
                    ' removed protection.
                    wasProtected = True
                End If

                'Turn on Spell/Grammar check for the entire document
                For Each doc_sec As Word.Section In WordApp.ActiveDocument.Sections
                    ' NoProofing = 0 is False, which clears any do-not-check setting on each
                    ' section's whole range so the check below does not skip body text.
                    doc_sec.Range.NoProofing = 0
                Next

                'Turn on Spell/Grammar check for just the filled-out fields
                For Each doc_field As Word.FormField In WordApp.ActiveDocument.FormFields
                    ' Only text input fields of the regular-text kind qualify; number, date and
                    ' other text input kinds, check boxes and drop-downs keep their language and
                    ' proofing settings.
                    If ((doc_field.Type = Word.WdFieldType.wdFieldFormTextInput) AndAlso (doc_field.TextInput.Type = Word.WdTextFormFieldType.wdRegularText)) Then
                        ' If the form field is a fill-in text box with regular text, turn on spell check for it
                        doc_field.Range.LanguageID = Word.WdLanguageID.wdEnglishUS
                        ' The language is forced to US English before proofing is enabled, so the
                        ' field's content is checked against that dictionary whatever language it
                        ' carried before.
                        doc_field.Range.NoProofing = 0
                    End If
                Next

                ' The user's own Word option chooses which check runs; the same option is read
                ' again for the closing message, so the message names the check that ran.
                If WordApp.Options.CheckGrammarWithSpelling Then
                    ' Run the grammar and spelling check simultaneously
                    WordApp.ActiveDocument.CheckGrammar()
                Else
                    ' Word shows its own interactive dialog for the check, and this line returns
                    ' only when the user has finished or closed it.
                    WordApp.ActiveDocument.CheckSpelling()
                End If


                ' Scan through all fields in the entire document that are cross-references
                For Each doc_field As Word.Field In WordApp.ActiveDocument.Fields
                    ' Only REF fields are considered. Their current result text is saved before
                    ' Update so that, if the update breaks the field, the last readable text can
                    ' go into a replacement field. For example, a REF field showing "Section 3"
                    ' whose target is gone updates to the error text, is selected, and is replaced
                    ' by a text input form field whose result is "Section 3".
                    If doc_field.Type = Word.WdFieldType.wdFieldRef Then
                        ' It's a cross-reference field
                        Dim reference_text As String = doc_field.Result.Text

                        ' Try to update each field
                        doc_field.Update()

                        ' See if the the field now has the "Error" text
                        If doc_field.Result.Text = "Error! Reference source not found." Then
                            ' Select the  current field
                            doc_field.Select()

                            ' Change the field to a fill in field with the correct text in it
                            Dim canned_text_field As Word.FormField = WordApp.Selection.FormFields.Add(WordApp.Selection.Range, Word.WdFieldType.wdFieldFormTextInput)
                            ' Put the text into it
                            If reference_text <> "Error! Reference source not found." Then
                                ' If the field already showed the error text before updating, that
                                ' text is not copied, so the replacement field does not carry the
                                ' error message.
                                canned_text_field.Result = reference_text
                            End If
                        End If
                    End If
                Next

                ' Re-protect if needed
                If wasProtected Then
                    ' Re-protection always uses form-fields-only protection with NoReset, whatever
                    ' protection type was removed above, and it happens before the message so the
                    ' document is back in fill-out mode when the user reads it.
                    WordApp.ActiveDocument.Protect(Word.WdProtectionType.wdAllowOnlyFormFields, True)
                End If

                ' Announce that the spell check is complete
                If WordApp.Options.CheckGrammarWithSpelling Then
                    ' The option is read again here so the title and wording match the check that
                    ' ran.
                    MsgBox("The spelling and grammar check is complete.", MsgBoxStyle.Information, "Spell/Grammar Check Complete")
                Else
                    MsgBox("The spelling check is complete.", MsgBoxStyle.Information, "Spell Check Complete")
                End If

            End If
        Catch ex As Exception
            ' A document that the check unprotected is protected again, and the user is told of
            ' the failure instead of the completion message.
            If wasProtected AndAlso WordApp.ActiveDocument.ProtectionType = Word.WdProtectionType.wdNoProtection Then WordApp.ActiveDocument.Protect(Word.WdProtectionType.wdAllowOnlyFormFields, True)
            ' Errors from any step, including the check dialog or a field replacement, arrive
            ' here; work done before the error, such as cleared proofing flags or replaced fields,
            ' is kept.
            MsgBox("Could not check spelling on the current document due to an error:" + vbNewLine + ex.Message, MsgBoxStyle.OkOnly, "Error Checking Spelling")
            My.Application.Log.WriteEntry("Error checking spelling")
            My.Application.Log.WriteException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Appends a notary jurat on a new page at the end of the active document: a heading naming the
    ''' state, a bold venue line, a justified paragraph with blank text input fields for the date
    ''' and the signer, a signature line, seal and notary labels, and a commission-expiry field. The
    ''' other four jurat routines repeat this layout step for step and differ only in the fields and
    ''' wording of the main paragraph, so a layout change must be made in all five. This version
    ''' closes with a sworn-or-affirmed statement and adds seven text input fields.
    ''' </summary>
    Private Sub InsertAffidavitJurat()
        ' The dialog is modal and is disposed before any editing; any result other than OK leaves
        ' the document untouched. The state name below is read from My.Settings.DefaultState after
        ' the dialog has closed.
        Using stateSelect As New frmJuratState()
            ' If they cancelled the dialog box, don't do anything
            If stateSelect.ShowDialog <> DialogResult.OK Then
                Return
            End If
        End Using
        ' Only unprotect/protect if the document is currently protected
        Dim isProtected As Boolean = False
        ' Only form-fields-only protection is lifted and later restored here; a document under
        ' another protection type is left with that protection in place.
        If WordApp.ActiveDocument.ProtectionType = Word.WdProtectionType.wdAllowOnlyFormFields Then
            isProtected = True
            ' Go to unprotected mode for the duration of this
            WordApp.ActiveDocument.Unprotect()
        End If

        With WordApp
            ' EndKey with wdStory moves the insertion point to the very end of the document
            ' whatever was selected, so the jurat is always appended and never replaces a
            ' selection; the page break then starts it on a fresh page.
            .Selection.EndKey(Word.WdUnits.wdStory)
            .Selection.InsertBreak(Word.WdBreakType.wdPageBreak)
            ' Paragraph and font settings are applied to the selection before typing, so they
            ' affect the text typed next and not text already in the document.
            With .Selection.ParagraphFormat
                .LineSpacingRule = Word.WdLineSpacing.wdLineSpaceDouble
                .Alignment = Word.WdParagraphAlignment.wdAlignParagraphCenter
            End With
            ' The 18-point EnglishTowne font covers the heading only; Times New Roman 12 replaces
            ' it after the paragraph mark below.
            .Selection.Font.Name = "EnglishTowne"
            .Selection.Font.Size = 18.0
            ' Four names take the Commonwealth heading and every other value takes State: a
            ' DefaultState of Virginia gives "Commonwealth of Virginia", while Ohio gives "State
            ' of Ohio". The whole setting is compared, so an abbreviation such as VA falls to the
            ' State form.
            If My.Settings.DefaultState = "Massachusetts" Or My.Settings.DefaultState = "Virginia" Or My.Settings.DefaultState = "Pennsylvania" Or My.Settings.DefaultState = "Kentucky" Then
                .Selection.TypeText("Commonwealth of " & My.Settings.DefaultState)
            Else
                .Selection.TypeText("State of " & My.Settings.DefaultState)
            End If
            ' Ends the heading paragraph; the alignment and font changes that follow apply to the
            ' new paragraph.
            .Selection.TypeParagraph()
            With .Selection.ParagraphFormat
                .LineSpacingRule = Word.WdLineSpacing.wdLineSpace1pt5
                .Alignment = Word.WdParagraphAlignment.wdAlignParagraphLeft
            End With
            .Selection.Font.Name = "Times New Roman"
            .Selection.Font.Size = 12.0
            .Selection.Font.Bold = True
            ' The first form field, in bold, is the venue blank that stands before the ", ss."
            ' marker.
            .Selection.FormFields.Add(.Selection.Range, Word.WdFieldType.wdFieldFormTextInput)
            .Selection.TypeText(", ss.")
            .Selection.TypeParagraph()
            ' Bold is turned off before the empty paragraph, so the body text typed next is
            ' regular weight.
            .Selection.Font.Bold = False
            .Selection.TypeParagraph()

            With .Selection.ParagraphFormat
                .LineSpacingRule = Word.WdLineSpacing.wdLineSpace1pt5
                .Alignment = Word.WdParagraphAlignment.wdAlignParagraphJustify
            End With
            ' The sentence is built by alternating typed text with empty text input fields: three
            ' in the date phrase, then one for the person appearing before the identification
            ' clause.
            .Selection.TypeText("On this ")
            .Selection.FormFields.Add(.Selection.Range, Word.WdFieldType.wdFieldFormTextInput)
            .Selection.TypeText(" day of ")
            .Selection.FormFields.Add(.Selection.Range, Word.WdFieldType.wdFieldFormTextInput)
            .Selection.TypeText(", ")
            .Selection.FormFields.Add(.Selection.Range, Word.WdFieldType.wdFieldFormTextInput)
            .Selection.TypeText(", personally appeared before me ")
            .Selection.FormFields.Add(.Selection.Range, Word.WdFieldType.wdFieldFormTextInput)
            .Selection.TypeText(", who proved to me through satisfactory evidence of identification, to wit, ")
            ' The identification field is kept in a variable so its Result can be set to a
            ' bracketed prompt; the other fields start empty.
            Dim idSpecifier As Word.FormField = .Selection.FormFields.Add(.Selection.Range, Word.WdFieldType.wdFieldFormTextInput)
            idSpecifier.Result = "[Describe with specificity the means of identification.]"
            .Selection.TypeText(", to be the signer of the foregoing document, and who swore or affirmed to me that the contents of said document are truthful and accurate to the best of affiant's knowledge and belief.")
            ' Three paragraph marks leave two empty lines for the signature above the signature
            ' line.
            .Selection.TypeParagraph()
            .Selection.TypeParagraph()
            .Selection.TypeParagraph()

            With .Selection.ParagraphFormat
                ' InchesToPoints(3.25) gives 234 points (3.25 × 72), so the signature line starts
                ' 234 points from the left margin.
                .LeftIndent = WordApp.InchesToPoints(3.25)
                ' Setting SpaceBeforeAuto and SpaceAfterAuto to 0 turns off Word's automatic
                ' paragraph spacing, leaving the single line spacing to control the gaps.
                .SpaceBeforeAuto = 0
                .SpaceAfterAuto = 0
                .LineSpacingRule = Word.WdLineSpacing.wdLineSpaceSingle
            End With
            .Selection.TypeText("_________________________________")
            .Selection.TypeParagraph()

            With .Selection.ParagraphFormat
                ' The indent returns to zero for the seal line, whose position comes from its
                ' leading tabs.
                .LeftIndent = WordApp.InchesToPoints(0)
                .SpaceBeforeAuto = 0
                .SpaceAfterAuto = 0
                .LineSpacingRule = Word.WdLineSpacing.wdLineSpaceSingle
            End With

            ' Add the notary info here, going down one line first
            With .Selection.ParagraphFormat
                ' This 1.5 line spacing also carries into the commission line, since the block
                ' before that line changes only indent and automatic spacing.
                .LineSpacingRule = Word.WdLineSpacing.wdLineSpace1pt5
            End With
            ' Only the SEAL label is italic; italic is switched off before the Notary Public label
            ' on the same line.
            .Selection.Font.Italic = True
            .Selection.TypeText(vbTab & vbTab & "     [SEAL]")
            .Selection.Font.Italic = False

            ' The Notary Public label shares the seal's paragraph, placed by three tabs and
            ' padding spaces.
            .Selection.TypeText(vbTab & vbTab & vbTab & "      Notary Public")
            .Selection.TypeParagraph()

            With .Selection.ParagraphFormat
                ' The 234-point indent returns so the commission line starts at the same position
                ' as the signature line.
                .LeftIndent = WordApp.InchesToPoints(3.25)
                .SpaceBeforeAuto = 0
                .SpaceAfterAuto = 0
            End With

            .Selection.TypeText("My Commission expires: ")
            ' The last of the seven form fields, for the commission expiry.
            .Selection.FormFields.Add(.Selection.Range, Word.WdFieldType.wdFieldFormTextInput)
            .Selection.TypeParagraph()

            ' Reset the paragraph formatting to the document's original settings
            With .Selection.ParagraphFormat
                ' Reset returns direct paragraph formatting to the paragraph's style, so text
                ' added after the jurat does not inherit the indent or spacing; font settings are
                ' not reset, so the selection stays Times New Roman 12 point, neither bold nor
                ' italic.
                .Reset()
            End With

        End With

        ' Go back to the original protected/un-protected mode
        If isProtected Then
            ' Re-protect the document
            WordApp.ActiveDocument.Protect(Word.WdProtectionType.wdAllowOnlyFormFields, True)
        End If
    End Sub

    ''' <summary>
    ''' Same layout and steps as the affidavit jurat, with one extra field after the person
    ''' appearing for the principal on whose behalf that person acts, and a closing statement of
    ''' voluntary signing; eight text input fields in all.
    ''' </summary>
    Private Sub InsertAttorneyPrincipalJurat()
        ' Cancelling the dialog leaves the document untouched, as in the other jurat routines.
        Using stateSelect As New frmJuratState()
            ' If they cancelled the dialog box, don't do anything
            If stateSelect.ShowDialog <> DialogResult.OK Then
                Return
            End If
        End Using
        ' Only unprotect/protect if the document is currently protected
        Dim isProtected As Boolean = False
        ' As in the other jurat routines, only form-fields-only protection is lifted, and it is
        ' restored afterwards with NoReset so values in existing fields survive.
        If WordApp.ActiveDocument.ProtectionType = Word.WdProtectionType.wdAllowOnlyFormFields Then
            isProtected = True
            ' Go to unprotected mode for the duration of this
            WordApp.ActiveDocument.Unprotect()
        End If

        With WordApp
            ' Appends at the end of the document on a new page, whatever the current selection.
            .Selection.EndKey(Word.WdUnits.wdStory)
            .Selection.InsertBreak(Word.WdBreakType.wdPageBreak)
            With .Selection.ParagraphFormat
                .LineSpacingRule = Word.WdLineSpacing.wdLineSpaceDouble
                .Alignment = Word.WdParagraphAlignment.wdAlignParagraphCenter
            End With
            .Selection.Font.Name = "EnglishTowne"
            .Selection.Font.Size = 18.0
            ' Same Commonwealth-or-State choice as the affidavit jurat; changing the list of four
            ' names means changing it in all five routines.
            If My.Settings.DefaultState = "Massachusetts" Or My.Settings.DefaultState = "Virginia" Or My.Settings.DefaultState = "Pennsylvania" Or My.Settings.DefaultState = "Kentucky" Then
                .Selection.TypeText("Commonwealth of " & My.Settings.DefaultState)
            Else
                .Selection.TypeText("State of " & My.Settings.DefaultState)
            End If
            .Selection.TypeParagraph()
            With .Selection.ParagraphFormat
                .LineSpacingRule = Word.WdLineSpacing.wdLineSpace1pt5
                .Alignment = Word.WdParagraphAlignment.wdAlignParagraphLeft
            End With
            .Selection.Font.Name = "Times New Roman"
            .Selection.Font.Size = 12.0
            .Selection.Font.Bold = True
            .Selection.FormFields.Add(.Selection.Range, Word.WdFieldType.wdFieldFormTextInput)
            .Selection.TypeText(", ss.")
            .Selection.TypeParagraph()
            .Selection.Font.Bold = False
            .Selection.TypeParagraph()

            With .Selection.ParagraphFormat
                .LineSpacingRule = Word.WdLineSpacing.wdLineSpace1pt5
                .Alignment = Word.WdParagraphAlignment.wdAlignParagraphJustify
            End With
            .Selection.TypeText("On this ")
            .Selection.FormFields.Add(.Selection.Range, Word.WdFieldType.wdFieldFormTextInput)
            .Selection.TypeText(" day of ")
            .Selection.FormFields.Add(.Selection.Range, Word.WdFieldType.wdFieldFormTextInput)
            .Selection.TypeText(", ")
            .Selection.FormFields.Add(.Selection.Range, Word.WdFieldType.wdFieldFormTextInput)
            .Selection.TypeText(", personally appeared before me ")
            ' Field order in this paragraph: three date fields, the attorney in fact, then the
            ' principal.
            .Selection.FormFields.Add(.Selection.Range, Word.WdFieldType.wdFieldFormTextInput)
            .Selection.TypeText(" as Attorney in fact on behalf of ")
            .Selection.FormFields.Add(.Selection.Range, Word.WdFieldType.wdFieldFormTextInput)
            .Selection.TypeText(", the Principal, who proved to me through satisfactory evidence of identification, to wit, ")
            ' The identification field again starts with the bracketed prompt as its result.
            Dim idSpecifier As Word.FormField = .Selection.FormFields.Add(.Selection.Range, Word.WdFieldType.wdFieldFormTextInput)
            idSpecifier.Result = "[Describe with specificity the means of identification.]"
            ' This closing sentence also appears in the individual-with-oath and
            ' business-representative versions.
            .Selection.TypeText(", to be the signer of the foregoing document, and acknowledged to me that the same was signed voluntarily for its stated purpose.")
            .Selection.TypeParagraph()
            .Selection.TypeParagraph()
            .Selection.TypeParagraph()

            With .Selection.ParagraphFormat
                ' Same 234-point indent for the signature line as in the affidavit layout.
                .LeftIndent = WordApp.InchesToPoints(3.25)
                .SpaceBeforeAuto = 0
                .SpaceAfterAuto = 0
                .LineSpacingRule = Word.WdLineSpacing.wdLineSpaceSingle
            End With
            .Selection.TypeText("_________________________________")
            .Selection.TypeParagraph()

            With .Selection.ParagraphFormat
                .LeftIndent = WordApp.InchesToPoints(0)
                .SpaceBeforeAuto = 0
                .SpaceAfterAuto = 0
                .LineSpacingRule = Word.WdLineSpacing.wdLineSpaceSingle
            End With

            ' Add the notary info here, going down one line first
            With .Selection.ParagraphFormat
                .LineSpacingRule = Word.WdLineSpacing.wdLineSpace1pt5
            End With
            .Selection.Font.Italic = True
            .Selection.TypeText(vbTab & vbTab & "     [SEAL]")
            .Selection.Font.Italic = False

            .Selection.TypeText(vbTab & vbTab & vbTab & "      Notary Public")
            .Selection.TypeParagraph()

            With .Selection.ParagraphFormat
                .LeftIndent = WordApp.InchesToPoints(3.25)
                .SpaceBeforeAuto = 0
                .SpaceAfterAuto = 0
            End With

            .Selection.TypeText("My Commission expires: ")
            ' The eighth and last form field, for the commission expiry.
            .Selection.FormFields.Add(.Selection.Range, Word.WdFieldType.wdFieldFormTextInput)
            .Selection.TypeParagraph()

            ' Reset the paragraph formatting to the document's original settings
            With .Selection.ParagraphFormat
                ' Resets paragraph formatting only; the font settings stay on the selection.
                .Reset()
            End With

        End With

        ' Go back to the original protected/un-protected mode
        If isProtected Then
            ' Re-protect the document
            WordApp.ActiveDocument.Protect(Word.WdProtectionType.wdAllowOnlyFormFields, True)
        End If
    End Sub

    ''' <summary>
    ''' Same layout and the same seven fields as the affidavit jurat; only the closing sentence
    ''' differs, stating that the document was signed voluntarily for its stated purpose instead of
    ''' recording a sworn statement.
    ''' </summary>
    Private Sub InsertIndividualWithOathJurat()
        ' Nothing is inserted unless the dialog returns OK.
        Using stateSelect As New frmJuratState()
            ' If they cancelled the dialog box, don't do anything
            If stateSelect.ShowDialog <> DialogResult.OK Then
                Return
            End If
        End Using
        ' Only unprotect/protect if the document is currently protected
        Dim isProtected As Boolean = False
        ' Only form-fields-only protection is lifted and restored around the insert.
        If WordApp.ActiveDocument.ProtectionType = Word.WdProtectionType.wdAllowOnlyFormFields Then
            isProtected = True
            ' Go to unprotected mode for the duration of this
            WordApp.ActiveDocument.Unprotect()
        End If

        With WordApp
            ' Appended after a page break at the end of the document.
            .Selection.EndKey(Word.WdUnits.wdStory)
            .Selection.InsertBreak(Word.WdBreakType.wdPageBreak)
            With .Selection.ParagraphFormat
                .LineSpacingRule = Word.WdLineSpacing.wdLineSpaceDouble
                .Alignment = Word.WdParagraphAlignment.wdAlignParagraphCenter
            End With
            .Selection.Font.Name = "EnglishTowne"
            .Selection.Font.Size = 18.0
            ' Commonwealth for the four listed names, State for any other value.
            If My.Settings.DefaultState = "Massachusetts" Or My.Settings.DefaultState = "Virginia" Or My.Settings.DefaultState = "Pennsylvania" Or My.Settings.DefaultState = "Kentucky" Then
                .Selection.TypeText("Commonwealth of " & My.Settings.DefaultState)
            Else
                .Selection.TypeText("State of " & My.Settings.DefaultState)
            End If
            .Selection.TypeParagraph()
            With .Selection.ParagraphFormat
                .LineSpacingRule = Word.WdLineSpacing.wdLineSpace1pt5
                .Alignment = Word.WdParagraphAlignment.wdAlignParagraphLeft
            End With
            .Selection.Font.Name = "Times New Roman"
            .Selection.Font.Size = 12.0
            .Selection.Font.Bold = True
            .Selection.FormFields.Add(.Selection.Range, Word.WdFieldType.wdFieldFormTextInput)
            .Selection.TypeText(", ss.")
            .Selection.TypeParagraph()
            .Selection.Font.Bold = False
            .Selection.TypeParagraph()

            With .Selection.ParagraphFormat
                .LineSpacingRule = Word.WdLineSpacing.wdLineSpace1pt5
                .Alignment = Word.WdParagraphAlignment.wdAlignParagraphJustify
            End With
            .Selection.TypeText("On this ")
            .Selection.FormFields.Add(.Selection.Range, Word.WdFieldType.wdFieldFormTextInput)
            .Selection.TypeText(" day of ")
            .Selection.FormFields.Add(.Selection.Range, Word.WdFieldType.wdFieldFormTextInput)
            .Selection.TypeText(", ")
            .Selection.FormFields.Add(.Selection.Range, Word.WdFieldType.wdFieldFormTextInput)
            .Selection.TypeText(", personally appeared before me ")
            ' The fourth field is the person appearing; the fifth, created next with the prompt,
            ' is the identification.
            .Selection.FormFields.Add(.Selection.Range, Word.WdFieldType.wdFieldFormTextInput)
            .Selection.TypeText(", who proved to me through satisfactory evidence of identification, to wit, ")
            Dim idSpecifier As Word.FormField = .Selection.FormFields.Add(.Selection.Range, Word.WdFieldType.wdFieldFormTextInput)
            idSpecifier.Result = "[Describe with specificity the means of identification.]"
            ' The only text that differs from the affidavit version.
            .Selection.TypeText(", to be the signer of the foregoing document, and acknowledged to me that the same was signed voluntarily for its stated purpose.")
            .Selection.TypeParagraph()
            .Selection.TypeParagraph()
            .Selection.TypeParagraph()

            With .Selection.ParagraphFormat
                ' 234-point indent for the signature line.
                .LeftIndent = WordApp.InchesToPoints(3.25)
                .SpaceBeforeAuto = 0
                .SpaceAfterAuto = 0
                .LineSpacingRule = Word.WdLineSpacing.wdLineSpaceSingle
            End With
            .Selection.TypeText("_________________________________")
            .Selection.TypeParagraph()

            With .Selection.ParagraphFormat
                .LeftIndent = WordApp.InchesToPoints(0)
                .SpaceBeforeAuto = 0
                .SpaceAfterAuto = 0
                .LineSpacingRule = Word.WdLineSpacing.wdLineSpaceSingle
            End With

            ' Add the notary info here, going down one line first
            With .Selection.ParagraphFormat
                .LineSpacingRule = Word.WdLineSpacing.wdLineSpace1pt5
            End With
            .Selection.Font.Italic = True
            .Selection.TypeText(vbTab & vbTab & "     [SEAL]")
            .Selection.Font.Italic = False

            .Selection.TypeText(vbTab & vbTab & vbTab & "      Notary Public")
            .Selection.TypeParagraph()

            With .Selection.ParagraphFormat
                .LeftIndent = WordApp.InchesToPoints(3.25)
                .SpaceBeforeAuto = 0
                .SpaceAfterAuto = 0
            End With

            .Selection.TypeText("My Commission expires: ")
            ' The seventh and last form field.
            .Selection.FormFields.Add(.Selection.Range, Word.WdFieldType.wdFieldFormTextInput)
            .Selection.TypeParagraph()

            ' Reset the paragraph formatting to the document's original settings
            With .Selection.ParagraphFormat
                ' Clears paragraph formatting so later text does not inherit the jurat's indent.
                .Reset()
            End With

        End With

        ' Go back to the original protected/un-protected mode
        If isProtected Then
            ' Re-protect the document
            WordApp.ActiveDocument.Protect(Word.WdProtectionType.wdAllowOnlyFormFields, True)
        End If
    End Sub

    ''' <summary>
    ''' Same layout and the same seven fields as the affidavit jurat; the closing sentence only
    ''' states that the document was signed in the notary's presence, with no oath or
    ''' acknowledgement.
    ''' </summary>
    Private Sub InsertIndividualWithoutOathJurat()
        ' A cancelled dialog ends the routine before protection or text is touched.
        Using stateSelect As New frmJuratState()
            ' If they cancelled the dialog box, don't do anything
            If stateSelect.ShowDialog <> DialogResult.OK Then
                Return
            End If
        End Using
        ' Only unprotect/protect if the document is currently protected
        Dim isProtected As Boolean = False
        ' Form-fields-only protection is the only type lifted and restored here.
        If WordApp.ActiveDocument.ProtectionType = Word.WdProtectionType.wdAllowOnlyFormFields Then
            isProtected = True
            ' Go to unprotected mode for the duration of this
            WordApp.ActiveDocument.Unprotect()
        End If

        With WordApp
            .Selection.EndKey(Word.WdUnits.wdStory)
            .Selection.InsertBreak(Word.WdBreakType.wdPageBreak)
            With .Selection.ParagraphFormat
                .LineSpacingRule = Word.WdLineSpacing.wdLineSpaceDouble
                .Alignment = Word.WdParagraphAlignment.wdAlignParagraphCenter
            End With
            .Selection.Font.Name = "EnglishTowne"
            .Selection.Font.Size = 18.0
            ' Same four-name Commonwealth test as the other jurat routines.
            If My.Settings.DefaultState = "Massachusetts" Or My.Settings.DefaultState = "Virginia" Or My.Settings.DefaultState = "Pennsylvania" Or My.Settings.DefaultState = "Kentucky" Then
                .Selection.TypeText("Commonwealth of " & My.Settings.DefaultState)
            Else
                .Selection.TypeText("State of " & My.Settings.DefaultState)
            End If
            .Selection.TypeParagraph()
            With .Selection.ParagraphFormat
                .LineSpacingRule = Word.WdLineSpacing.wdLineSpace1pt5
                .Alignment = Word.WdParagraphAlignment.wdAlignParagraphLeft
            End With
            .Selection.Font.Name = "Times New Roman"
            .Selection.Font.Size = 12.0
            .Selection.Font.Bold = True
            .Selection.FormFields.Add(.Selection.Range, Word.WdFieldType.wdFieldFormTextInput)
            .Selection.TypeText(", ss.")
            .Selection.TypeParagraph()
            .Selection.Font.Bold = False
            .Selection.TypeParagraph()

            With .Selection.ParagraphFormat
                .LineSpacingRule = Word.WdLineSpacing.wdLineSpace1pt5
                .Alignment = Word.WdParagraphAlignment.wdAlignParagraphJustify
            End With
            .Selection.TypeText("On this ")
            .Selection.FormFields.Add(.Selection.Range, Word.WdFieldType.wdFieldFormTextInput)
            .Selection.TypeText(" day of ")
            .Selection.FormFields.Add(.Selection.Range, Word.WdFieldType.wdFieldFormTextInput)
            .Selection.TypeText(", ")
            .Selection.FormFields.Add(.Selection.Range, Word.WdFieldType.wdFieldFormTextInput)
            .Selection.TypeText(", personally appeared before me ")
            .Selection.FormFields.Add(.Selection.Range, Word.WdFieldType.wdFieldFormTextInput)
            .Selection.TypeText(", who proved to me through satisfactory evidence of identification, to wit, ")
            Dim idSpecifier As Word.FormField = .Selection.FormFields.Add(.Selection.Range, Word.WdFieldType.wdFieldFormTextInput)
            idSpecifier.Result = "[Describe with specificity the means of identification.]"
            ' This shorter closing is the only difference from the other individual routine.
            .Selection.TypeText(", to be the signer of the foregoing document in my presence.")
            .Selection.TypeParagraph()
            .Selection.TypeParagraph()
            .Selection.TypeParagraph()

            With .Selection.ParagraphFormat
                ' 234-point indent for the signature line.
                .LeftIndent = WordApp.InchesToPoints(3.25)
                .SpaceBeforeAuto = 0
                .SpaceAfterAuto = 0
                .LineSpacingRule = Word.WdLineSpacing.wdLineSpaceSingle
            End With
            .Selection.TypeText("_________________________________")
            .Selection.TypeParagraph()

            With .Selection.ParagraphFormat
                .LeftIndent = WordApp.InchesToPoints(0)
                .SpaceBeforeAuto = 0
                .SpaceAfterAuto = 0
                .LineSpacingRule = Word.WdLineSpacing.wdLineSpaceSingle
            End With

            ' Add the notary info here, going down one line first
            With .Selection.ParagraphFormat
                .LineSpacingRule = Word.WdLineSpacing.wdLineSpace1pt5
            End With
            .Selection.Font.Italic = True
            .Selection.TypeText(vbTab & vbTab & "     [SEAL]")
            .Selection.Font.Italic = False

            .Selection.TypeText(vbTab & vbTab & vbTab & "      Notary Public")
            .Selection.TypeParagraph()

            With .Selection.ParagraphFormat
                .LeftIndent = WordApp.InchesToPoints(3.25)
                .SpaceBeforeAuto = 0
                .SpaceAfterAuto = 0
            End With

            .Selection.TypeText("My Commission expires: ")
            ' The seventh and last form field.
            .Selection.FormFields.Add(.Selection.Range, Word.WdFieldType.wdFieldFormTextInput)
            .Selection.TypeParagraph()

            ' Reset the paragraph formatting to the document's original settings
            With .Selection.ParagraphFormat
                ' Paragraph formatting is reset; the font stays as last set.
                .Reset()
            End With

        End With

        ' Go back to the original protected/un-protected mode
        If isProtected Then
            ' Re-protect the document
            WordApp.ActiveDocument.Protect(Word.WdProtectionType.wdAllowOnlyFormFields, True)
        End If
    End Sub

    ''' <summary>
    ''' Same layout as the affidavit jurat, with three prefilled fields after the person appearing,
    ''' for title, business name and business type; ten text input fields in all.
    ''' </summary>
    Private Sub InsertBusinessRepresentativeJurat()
        Using stateSelect As New frmJuratState()
            ' If they cancelled the dialog box, don't do anything
            If stateSelect.ShowDialog <> DialogResult.OK Then
                Return
            End If
        End Using
        ' Only unprotect/protect if the document is currently protected
        Dim isProtected As Boolean = False
        ' Only form-fields-only protection is lifted and restored around the insert.
        If WordApp.ActiveDocument.ProtectionType = Word.WdProtectionType.wdAllowOnlyFormFields Then
            isProtected = True
            ' Go to unprotected mode for the duration of this
            WordApp.ActiveDocument.Unprotect()
        End If

        With WordApp
            .Selection.EndKey(Word.WdUnits.wdStory)
            .Selection.InsertBreak(Word.WdBreakType.wdPageBreak)
            With .Selection.ParagraphFormat
                .LineSpacingRule = Word.WdLineSpacing.wdLineSpaceDouble
                .Alignment = Word.WdParagraphAlignment.wdAlignParagraphCenter
            End With
            .Selection.Font.Name = "EnglishTowne"
            .Selection.Font.Size = 18.0
            ' Same four-name Commonwealth test as the other jurat routines.
            If My.Settings.DefaultState = "Massachusetts" Or My.Settings.DefaultState = "Virginia" Or My.Settings.DefaultState = "Pennsylvania" Or My.Settings.DefaultState = "Kentucky" Then
                .Selection.TypeText("Commonwealth of " & My.Settings.DefaultState)
            Else
                .Selection.TypeText("State of " & My.Settings.DefaultState)
            End If
            .Selection.TypeParagraph()
            With .Selection.ParagraphFormat
                .LineSpacingRule = Word.WdLineSpacing.wdLineSpace1pt5
                .Alignment = Word.WdParagraphAlignment.wdAlignParagraphLeft
            End With
            .Selection.Font.Name = "Times New Roman"
            .Selection.Font.Size = 12.0
            .Selection.Font.Bold = True
            .Selection.FormFields.Add(.Selection.Range, Word.WdFieldType.wdFieldFormTextInput)
            .Selection.TypeText(", ss.")
            .Selection.TypeParagraph()
            .Selection.Font.Bold = False
            .Selection.TypeParagraph()

            With .Selection.ParagraphFormat
                .LineSpacingRule = Word.WdLineSpacing.wdLineSpace1pt5
                .Alignment = Word.WdParagraphAlignment.wdAlignParagraphJustify
            End With
            .Selection.TypeText("On this ")
            .Selection.FormFields.Add(.Selection.Range, Word.WdFieldType.wdFieldFormTextInput)
            .Selection.TypeText(" day of ")
            .Selection.FormFields.Add(.Selection.Range, Word.WdFieldType.wdFieldFormTextInput)
            .Selection.TypeText(", ")
            .Selection.FormFields.Add(.Selection.Range, Word.WdFieldType.wdFieldFormTextInput)
            .Selection.TypeText(", personally appeared before me ")
            .Selection.FormFields.Add(.Selection.Range, Word.WdFieldType.wdFieldFormTextInput)
            .Selection.TypeText(", as ")
            ' repTitle is reused for three fields in turn; each Result must be set right after its
            ' Add, before the variable is pointed at the next field, or the prompt lands in the
            ' wrong field.
            Dim repTitle As Word.FormField = .Selection.FormFields.Add(.Selection.Range, Word.WdFieldType.wdFieldFormTextInput)
            repTitle.Result = "[Title]"
            .Selection.TypeText(" on behalf of ")
            repTitle = .Selection.FormFields.Add(.Selection.Range, Word.WdFieldType.wdFieldFormTextInput)
            repTitle.Result = "[Name of business entity]"
            .Selection.TypeText(", ")
            repTitle = .Selection.FormFields.Add(.Selection.Range, Word.WdFieldType.wdFieldFormTextInput)
            repTitle.Result = "[Type of business entity]"
            .Selection.TypeText(", who proved to me through satisfactory evidence of identification, to wit, ")
            ' The identification field comes after the three business fields and carries its own
            ' prompt.
            Dim idSpecifier As Word.FormField = .Selection.FormFields.Add(.Selection.Range, Word.WdFieldType.wdFieldFormTextInput)
            idSpecifier.Result = "[Describe with specificity the means of identification.]"
            ' Closing matches the attorney and individual-with-oath versions.
            .Selection.TypeText(", to be the signer of the foregoing document, and acknowledged to me that the same was signed voluntarily for its stated purpose.")
            .Selection.TypeParagraph()
            .Selection.TypeParagraph()
            .Selection.TypeParagraph()

            With .Selection.ParagraphFormat
                ' 234-point indent for the signature line.
                .LeftIndent = WordApp.InchesToPoints(3.25)
                .SpaceBeforeAuto = 0
                .SpaceAfterAuto = 0
                .LineSpacingRule = Word.WdLineSpacing.wdLineSpaceSingle
            End With
            .Selection.TypeText("_________________________________")
            .Selection.TypeParagraph()

            With .Selection.ParagraphFormat
                .LeftIndent = WordApp.InchesToPoints(0)
                .SpaceBeforeAuto = 0
                .SpaceAfterAuto = 0
                .LineSpacingRule = Word.WdLineSpacing.wdLineSpaceSingle
            End With

            ' Add the notary info here, going down one line first
            With .Selection.ParagraphFormat
                .LineSpacingRule = Word.WdLineSpacing.wdLineSpace1pt5
            End With
            .Selection.Font.Italic = True
            .Selection.TypeText(vbTab & vbTab & "     [SEAL]")
            .Selection.Font.Italic = False

            .Selection.TypeText(vbTab & vbTab & vbTab & "      Notary Public")
            .Selection.TypeParagraph()

            With .Selection.ParagraphFormat
                .LeftIndent = WordApp.InchesToPoints(3.25)
                .SpaceBeforeAuto = 0
                .SpaceAfterAuto = 0
            End With

            .Selection.TypeText("My Commission expires: ")
            ' The tenth and last form field.
            .Selection.FormFields.Add(.Selection.Range, Word.WdFieldType.wdFieldFormTextInput)
            .Selection.TypeParagraph()

            ' Reset the paragraph formatting to the document's original settings
            With .Selection.ParagraphFormat
                ' Paragraph formatting returns to the style; the font is left as set.
                .Reset()
            End With

        End With

        ' Go back to the original protected/un-protected mode
        If isProtected Then
            ' Re-protect the document
            WordApp.ActiveDocument.Protect(Word.WdProtectionType.wdAllowOnlyFormFields, True)
        End If
    End Sub

    ''' <summary>
    ''' Command-bar edit button; its up or down look is set afterwards by UpdateButtonStatus from
    ''' the document's protection, not by the click.
    ''' </summary>
    Private Sub BranoBexEditButton_Click(ByVal sender As System.Object) Handles BranoBexEditButton.Click
        ProtectOrUnprotect()
    End Sub

    ''' <summary>
    ''' The pressed argument is not used: ProtectOrUnprotect decides the direction from the
    ''' document, and UpdateButtonStatus then sets the toggle to match, even if the change failed.
    ''' </summary>
    Private Sub BranoBexRibbonEditButton_OnClick(ByVal sender As System.Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles BranoBexRibbonEditButton.OnClick
        ProtectOrUnprotect()
    End Sub

    ''' <summary>
    ''' Document open, new document, window activation and deactivation all refresh the controls, so
    ''' they follow whichever document is active.
    ''' </summary>
    Private Sub adxWordEvents_DocumentOpen(ByVal sender As System.Object, ByVal hostObj As Object) Handles adxWordEvents.DocumentOpen
        UpdateButtonStatus()
    End Sub

    Private Sub adxWordEvents_NewDocument(ByVal sender As System.Object, ByVal hostObj As Object) Handles adxWordEvents.NewDocument
        UpdateButtonStatus()
    End Sub

    ''' <summary>
    ''' Switching windows can change the active document and its protection, so the toggle is
    ''' recomputed.
    ''' </summary>
    Private Sub adxWordEvents_WindowActivate(ByVal sender As System.Object, ByVal hostObj As Object, ByVal window As Object) Handles adxWordEvents.WindowActivate
        UpdateButtonStatus()
    End Sub

    ''' <summary>
    ''' Also refreshed on deactivation; UpdateButtonStatus reads whatever document Word reports as
    ''' active at that moment.
    ''' </summary>
    Private Sub adxWordEvents_WindowDeactivate(ByVal sender As System.Object, ByVal hostObj As Object, ByVal window As Object) Handles adxWordEvents.WindowDeactivate
        UpdateButtonStatus()
    End Sub

    ''' <summary>
    ''' Both spelling controls run the same routine, which catches and reports its own errors.
    ''' </summary>
    Private Sub BranoBexCheckSpellingButton_Click(ByVal sender As System.Object) Handles BranoBexCheckSpellingButton.Click
        RunSpellCheck()
    End Sub

    Private Sub BranoBexRibbonCheckSpellingButton_OnClick(ByVal sender As System.Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles BranoBexRibbonCheckSpellingButton.OnClick
        RunSpellCheck()
    End Sub

    ''' <summary>
    ''' Each ribbon jurat item maps to one of the five jurat routines.
    ''' </summary>
    Private Sub BranoBexRibbonAffidavitButton_OnClick(ByVal sender As System.Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles BranoBexRibbonAffidavitButton.OnClick
        InsertAffidavitJurat()
    End Sub

    Private Sub BranoBexRibbonAttorneyPrincipalButton_OnClick(ByVal sender As System.Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles BranoBexRibbonAttorneyPrincipalButton.OnClick
        InsertAttorneyPrincipalJurat()
    End Sub

    Private Sub BranoBexRibbonIndividualWithOathButton_OnClick(ByVal sender As System.Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles BranoBexRibbonIndividualWithOathButton.OnClick
        InsertIndividualWithOathJurat()
    End Sub

    Private Sub BranoBexRibbonIndividualWithoutOathButton_OnClick(ByVal sender As System.Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles BranoBexRibbonIndividualWithoutOathButton.OnClick
        InsertIndividualWithoutOathJurat()
    End Sub

    Private Sub BranoBexRibbonBusinessRepresentativeButton_OnClick(ByVal sender As System.Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles BranoBexRibbonBusinessRepresentativeButton.OnClick
        InsertBusinessRepresentativeJurat()
    End Sub

    ''' <summary>
    ''' The command-bar popup items call the same five routines as the ribbon items, so both menus
    ''' insert identical jurats.
    ''' </summary>
    Private Sub LorlaBexAffidavitButton_Click(ByVal sender As System.Object) Handles LorlaBexAffidavitButton.Click
        InsertAffidavitJurat()
    End Sub

    Private Sub LorlaBexAttorneyPrincipalButton_Click(ByVal sender As System.Object) Handles LorlaBexAttorneyPrincipalButton.Click
        InsertAttorneyPrincipalJurat()
    End Sub

    Private Sub LorlaBexIndividualWithOathButton_Click(ByVal sender As System.Object) Handles LorlaBexIndividualWithOathButton.Click
        InsertIndividualWithOathJurat()
    End Sub

    Private Sub LorlaBexIndividualWithoutOathButton_Click(ByVal sender As System.Object) Handles LorlaBexIndividualWithoutOathButton.Click
        InsertIndividualWithoutOathJurat()
    End Sub

    Private Sub LorlaBexBusinessRepresentativeButton_Click(ByVal sender As System.Object) Handles LorlaBexBusinessRepresentativeButton.Click
        InsertBusinessRepresentativeJurat()
    End Sub

End Class
