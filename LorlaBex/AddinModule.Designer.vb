<System.Runtime.InteropServices.ProgId("LorlaBex.AddinModule")> _
<System.Runtime.InteropServices.Guid("7981E7A5-EBEE-41FF-8FD9-FD02B4F9675F")> _
Partial Public Class AddinModule
    Inherits AddinExpress.MSO.ADXAddinModule

    Friend WithEvents BranoBexRibbonTab As AddinExpress.MSO.ADXRibbonTab
    Friend WithEvents BranoBexCommandBar As AddinExpress.MSO.ADXCommandBar
    Friend WithEvents BigImageList As System.Windows.Forms.ImageList
    Friend WithEvents SmallImageList As System.Windows.Forms.ImageList
    Friend WithEvents BranoBexRibbonGroup As AddinExpress.MSO.ADXRibbonGroup
    Friend WithEvents BranoBexRibbonEditButton As AddinExpress.MSO.ADXRibbonButton
    Friend WithEvents BranoBexEditButton As AddinExpress.MSO.ADXCommandBarButton
    Friend WithEvents adxWordEvents As AddinExpress.MSO.ADXWordAppEvents
    Friend WithEvents BranoBexRibbonCheckSpellingButton As AddinExpress.MSO.ADXRibbonButton
    Friend WithEvents BranoBexCheckSpellingButton As AddinExpress.MSO.ADXCommandBarButton
    Friend WithEvents BranoBexRibbonInsertJuratGalleryButton As AddinExpress.MSO.ADXRibbonGallery
    Friend WithEvents BranoBexRibbonAffidavitButton As AddinExpress.MSO.ADXRibbonButton
    Friend WithEvents BranoBexRibbonAttorneyPrincipalButton As AddinExpress.MSO.ADXRibbonButton
    Friend WithEvents BranoBexRibbonIndividualWithOathButton As AddinExpress.MSO.ADXRibbonButton
    Friend WithEvents BranoBexRibbonIndividualWithoutOathButton As AddinExpress.MSO.ADXRibbonButton
    Friend WithEvents BranoBexRibbonBusinessRepresentativeButton As AddinExpress.MSO.ADXRibbonButton
    Friend WithEvents LorlaBexJuratPopup As AddinExpress.MSO.ADXCommandBarPopup
    Friend WithEvents LorlaBexAffidavitButton As AddinExpress.MSO.ADXCommandBarButton
    Friend WithEvents LorlaBexAttorneyPrincipalButton As AddinExpress.MSO.ADXCommandBarButton
    Friend WithEvents LorlaBexIndividualWithOathButton As AddinExpress.MSO.ADXCommandBarButton
    Friend WithEvents LorlaBexIndividualWithoutOathButton As AddinExpress.MSO.ADXCommandBarButton
    Friend WithEvents LorlaBexBusinessRepresentativeButton As AddinExpress.MSO.ADXCommandBarButton

    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the component model
    'It can be modified using the component model.
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AddinModule))
        Me.BranoBexRibbonTab = New AddinExpress.MSO.ADXRibbonTab(Me.components)
        Me.BranoBexRibbonGroup = New AddinExpress.MSO.ADXRibbonGroup(Me.components)
        Me.BranoBexRibbonEditButton = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.BigImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.BranoBexRibbonCheckSpellingButton = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.BranoBexRibbonInsertJuratGalleryButton = New AddinExpress.MSO.ADXRibbonGallery(Me.components)
        Me.BranoBexRibbonAffidavitButton = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.BranoBexRibbonAttorneyPrincipalButton = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.BranoBexRibbonIndividualWithOathButton = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.BranoBexRibbonIndividualWithoutOathButton = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.BranoBexRibbonBusinessRepresentativeButton = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.BranoBexCommandBar = New AddinExpress.MSO.ADXCommandBar(Me.components)
        Me.BranoBexEditButton = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.SmallImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.BranoBexCheckSpellingButton = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.adxWordEvents = New AddinExpress.MSO.ADXWordAppEvents(Me.components)
        Me.LorlaBexJuratPopup = New AddinExpress.MSO.ADXCommandBarPopup(Me.components)
        Me.LorlaBexAffidavitButton = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.LorlaBexAttorneyPrincipalButton = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.LorlaBexIndividualWithOathButton = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.LorlaBexIndividualWithoutOathButton = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.LorlaBexBusinessRepresentativeButton = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        '
        'BranoBexRibbonTab
        '
        Me.BranoBexRibbonTab.Caption = "BranoBex"
        Me.BranoBexRibbonTab.Controls.Add(Me.BranoBexRibbonGroup)
        Me.BranoBexRibbonTab.Id = "adxRibbonTab_0775d99483dd4a60b1a98afe3385e9ab"
        Me.BranoBexRibbonTab.IdMso = "TabHome"
        Me.BranoBexRibbonTab.Ribbons = CType((AddinExpress.MSO.ADXRibbons.msrWordDocument), AddinExpress.MSO.ADXRibbons)
        '
        'BranoBexRibbonGroup
        '
        Me.BranoBexRibbonGroup.Caption = "BranoBex"
        Me.BranoBexRibbonGroup.Controls.Add(Me.BranoBexRibbonEditButton)
        Me.BranoBexRibbonGroup.Controls.Add(Me.BranoBexRibbonCheckSpellingButton)
        Me.BranoBexRibbonGroup.Controls.Add(Me.BranoBexRibbonInsertJuratGalleryButton)
        Me.BranoBexRibbonGroup.Id = "adxRibbonGroup_ebabe5f30d7a43279d305f259b1caee3"
        Me.BranoBexRibbonGroup.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.BranoBexRibbonGroup.Ribbons = CType((AddinExpress.MSO.ADXRibbons.msrWordDocument), AddinExpress.MSO.ADXRibbons)
        '
        'BranoBexRibbonEditButton
        '
        Me.BranoBexRibbonEditButton.Caption = "Edit Document"
        Me.BranoBexRibbonEditButton.Description = "Switches the document between free-form editing and form fill-out modes."
        Me.BranoBexRibbonEditButton.Id = "adxRibbonButton_e7a49364d5724b0e8b1079e113c8066f"
        Me.BranoBexRibbonEditButton.Image = 0
        Me.BranoBexRibbonEditButton.ImageList = Me.BigImageList
        Me.BranoBexRibbonEditButton.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.BranoBexRibbonEditButton.Ribbons = CType((AddinExpress.MSO.ADXRibbons.msrWordDocument), AddinExpress.MSO.ADXRibbons)
        Me.BranoBexRibbonEditButton.ScreenTip = "Edit Document"
        Me.BranoBexRibbonEditButton.Size = AddinExpress.MSO.ADXRibbonXControlSize.Large
        Me.BranoBexRibbonEditButton.SuperTip = "Changes between free-form editing (document is unlocked; you can change anything)" & _
            " to ""form field"" fill-out mode (you can only type in the gray-shaded form fields)."
        Me.BranoBexRibbonEditButton.ToggleButton = True
        '
        'BigImageList
        '
        Me.BigImageList.ImageStream = CType(resources.GetObject("BigImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.BigImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.BigImageList.Images.SetKeyName(0, "edit_32.png")
        Me.BigImageList.Images.SetKeyName(1, "lock_32.png")
        Me.BigImageList.Images.SetKeyName(2, "spellcheck_32.png")
        Me.BigImageList.Images.SetKeyName(3, "wax_seal_32.png")
        '
        'BranoBexRibbonCheckSpellingButton
        '
        Me.BranoBexRibbonCheckSpellingButton.Caption = "Check Spelling"
        Me.BranoBexRibbonCheckSpellingButton.Description = "Checks the current document for spelling errors, and fixes the ""Error! Reference " & _
            "Source Not Found"" message."
        Me.BranoBexRibbonCheckSpellingButton.Id = "adxRibbonButton_ec1261ea1b1447fb819c686a50404cfc"
        Me.BranoBexRibbonCheckSpellingButton.Image = 2
        Me.BranoBexRibbonCheckSpellingButton.ImageList = Me.BigImageList
        Me.BranoBexRibbonCheckSpellingButton.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.BranoBexRibbonCheckSpellingButton.Ribbons = CType((AddinExpress.MSO.ADXRibbons.msrWordDocument), AddinExpress.MSO.ADXRibbons)
        Me.BranoBexRibbonCheckSpellingButton.ScreenTip = "Check Spelling"
        Me.BranoBexRibbonCheckSpellingButton.Size = AddinExpress.MSO.ADXRibbonXControlSize.Large
        Me.BranoBexRibbonCheckSpellingButton.SuperTip = "Checks for spelling errors in this document, including form fields (the gray shade" & _
            "d areas)."
        '
        'BranoBexRibbonInsertJuratGalleryButton
        '
        Me.BranoBexRibbonInsertJuratGalleryButton.Caption = "Insert Jurat"
        Me.BranoBexRibbonInsertJuratGalleryButton.Controls.Add(Me.BranoBexRibbonAffidavitButton)
        Me.BranoBexRibbonInsertJuratGalleryButton.Controls.Add(Me.BranoBexRibbonAttorneyPrincipalButton)
        Me.BranoBexRibbonInsertJuratGalleryButton.Controls.Add(Me.BranoBexRibbonIndividualWithOathButton)
        Me.BranoBexRibbonInsertJuratGalleryButton.Controls.Add(Me.BranoBexRibbonIndividualWithoutOathButton)
        Me.BranoBexRibbonInsertJuratGalleryButton.Controls.Add(Me.BranoBexRibbonBusinessRepresentativeButton)
        Me.BranoBexRibbonInsertJuratGalleryButton.Description = "Inserts boilerplate jurat language at the end of the current document."
        Me.BranoBexRibbonInsertJuratGalleryButton.Id = "adxRibbonGallery_77d1dd39321b4b40974cff4008dbb518"
        Me.BranoBexRibbonInsertJuratGalleryButton.Image = 3
        Me.BranoBexRibbonInsertJuratGalleryButton.ImageList = Me.BigImageList
        Me.BranoBexRibbonInsertJuratGalleryButton.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.BranoBexRibbonInsertJuratGalleryButton.Ribbons = CType((AddinExpress.MSO.ADXRibbons.msrWordDocument), AddinExpress.MSO.ADXRibbons)
        Me.BranoBexRibbonInsertJuratGalleryButton.ScreenTip = "Insert Jurat"
        Me.BranoBexRibbonInsertJuratGalleryButton.Size = AddinExpress.MSO.ADXRibbonXControlSize.Large
        Me.BranoBexRibbonInsertJuratGalleryButton.SuperTip = "Inserts boilerplate jurat language at the end of the current document."
        '
        'BranoBexRibbonAffidavitButton
        '
        Me.BranoBexRibbonAffidavitButton.Caption = "Affidavit or other sworn or affirmed declaration"
        Me.BranoBexRibbonAffidavitButton.Id = "adxRibbonButton_c9242431430c46c59d67d974dcb74c11"
        Me.BranoBexRibbonAffidavitButton.Image = 3
        Me.BranoBexRibbonAffidavitButton.ImageList = Me.SmallImageList
        Me.BranoBexRibbonAffidavitButton.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.BranoBexRibbonAffidavitButton.Ribbons = CType((AddinExpress.MSO.ADXRibbons.msrWordDocument), AddinExpress.MSO.ADXRibbons)
        '
        'BranoBexRibbonAttorneyPrincipalButton
        '
        Me.BranoBexRibbonAttorneyPrincipalButton.Caption = "Attorney-Principal"
        Me.BranoBexRibbonAttorneyPrincipalButton.Id = "adxRibbonButton_c9300c084d034b39b4112852c73b71f7"
        Me.BranoBexRibbonAttorneyPrincipalButton.Image = 3
        Me.BranoBexRibbonAttorneyPrincipalButton.ImageList = Me.SmallImageList
        Me.BranoBexRibbonAttorneyPrincipalButton.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.BranoBexRibbonAttorneyPrincipalButton.Ribbons = CType((AddinExpress.MSO.ADXRibbons.msrWordDocument), AddinExpress.MSO.ADXRibbons)
        '
        'BranoBexRibbonIndividualWithOathButton
        '
        Me.BranoBexRibbonIndividualWithOathButton.Caption = "Individual with oath or affirmation"
        Me.BranoBexRibbonIndividualWithOathButton.Id = "adxRibbonButton_bc40bc218cad4fe7a039cda6bf3d2188"
        Me.BranoBexRibbonIndividualWithOathButton.Image = 3
        Me.BranoBexRibbonIndividualWithOathButton.ImageList = Me.SmallImageList
        Me.BranoBexRibbonIndividualWithOathButton.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.BranoBexRibbonIndividualWithOathButton.Ribbons = CType((AddinExpress.MSO.ADXRibbons.msrWordDocument), AddinExpress.MSO.ADXRibbons)
        '
        'BranoBexRibbonIndividualWithoutOathButton
        '
        Me.BranoBexRibbonIndividualWithoutOathButton.Caption = "Individual without oath or affirmation"
        Me.BranoBexRibbonIndividualWithoutOathButton.Id = "adxRibbonButton_17a768e07c774c01b0b3bf4af4cbec4a"
        Me.BranoBexRibbonIndividualWithoutOathButton.Image = 3
        Me.BranoBexRibbonIndividualWithoutOathButton.ImageList = Me.SmallImageList
        Me.BranoBexRibbonIndividualWithoutOathButton.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.BranoBexRibbonIndividualWithoutOathButton.Ribbons = CType((AddinExpress.MSO.ADXRibbons.msrWordDocument), AddinExpress.MSO.ADXRibbons)
        '
        'BranoBexRibbonBusinessRepresentativeButton
        '
        Me.BranoBexRibbonBusinessRepresentativeButton.Caption = "Representative of business entity"
        Me.BranoBexRibbonBusinessRepresentativeButton.Id = "adxRibbonButton_f5290911e49c49a1ae72c67fd61d067b"
        Me.BranoBexRibbonBusinessRepresentativeButton.Image = 3
        Me.BranoBexRibbonBusinessRepresentativeButton.ImageList = Me.SmallImageList
        Me.BranoBexRibbonBusinessRepresentativeButton.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.BranoBexRibbonBusinessRepresentativeButton.Ribbons = CType((AddinExpress.MSO.ADXRibbons.msrWordDocument), AddinExpress.MSO.ADXRibbons)
        '
        'BranoBexCommandBar
        '
        Me.BranoBexCommandBar.CommandBarName = "BranoBex Toolbar"
        Me.BranoBexCommandBar.CommandBarTag = "8e1821a4-f1da-4f93-acbc-3d2cf8944986"
        Me.BranoBexCommandBar.Controls.Add(Me.BranoBexEditButton)
        Me.BranoBexCommandBar.Controls.Add(Me.BranoBexCheckSpellingButton)
        Me.BranoBexCommandBar.Controls.Add(Me.LorlaBexJuratPopup)
        Me.BranoBexCommandBar.UpdateCounter = 8
        '
        'BranoBexEditButton
        '
        Me.BranoBexEditButton.Caption = "Edit Document"
        Me.BranoBexEditButton.ControlTag = "14ac1752-ea88-406e-96ce-7c8bfdd3a414"
        Me.BranoBexEditButton.Image = 0
        Me.BranoBexEditButton.ImageList = Me.SmallImageList
        Me.BranoBexEditButton.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.BranoBexEditButton.Style = AddinExpress.MSO.ADXMsoButtonStyle.adxMsoButtonIconAndCaption
        Me.BranoBexEditButton.TooltipText = "Click to re-protect the document and switch to form fill-out mode."
        Me.BranoBexEditButton.UpdateCounter = 8
        '
        'SmallImageList
        '
        Me.SmallImageList.ImageStream = CType(resources.GetObject("SmallImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.SmallImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.SmallImageList.Images.SetKeyName(0, "edit_16.png")
        Me.SmallImageList.Images.SetKeyName(1, "lock_16.png")
        Me.SmallImageList.Images.SetKeyName(2, "spellcheck_16.png")
        Me.SmallImageList.Images.SetKeyName(3, "wax_seal_16.png")
        '
        'BranoBexCheckSpellingButton
        '
        Me.BranoBexCheckSpellingButton.Caption = "Check Spelling"
        Me.BranoBexCheckSpellingButton.ControlTag = "7cbcfea1-d69a-494f-a48c-1836752fe704"
        Me.BranoBexCheckSpellingButton.Image = 2
        Me.BranoBexCheckSpellingButton.ImageList = Me.SmallImageList
        Me.BranoBexCheckSpellingButton.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.BranoBexCheckSpellingButton.Style = AddinExpress.MSO.ADXMsoButtonStyle.adxMsoButtonIconAndCaption
        Me.BranoBexCheckSpellingButton.TooltipText = "Click to check for spelling errors in this document."
        Me.BranoBexCheckSpellingButton.UpdateCounter = 6
        '
        'LorlaBexJuratPopup
        '
        Me.LorlaBexJuratPopup.BeginGroup = True
        Me.LorlaBexJuratPopup.Caption = "Insert Jurat"
        Me.LorlaBexJuratPopup.Controls.Add(Me.LorlaBexAffidavitButton)
        Me.LorlaBexJuratPopup.Controls.Add(Me.LorlaBexAttorneyPrincipalButton)
        Me.LorlaBexJuratPopup.Controls.Add(Me.LorlaBexIndividualWithOathButton)
        Me.LorlaBexJuratPopup.Controls.Add(Me.LorlaBexIndividualWithoutOathButton)
        Me.LorlaBexJuratPopup.Controls.Add(Me.LorlaBexBusinessRepresentativeButton)
        Me.LorlaBexJuratPopup.ControlTag = "6cff5ffb-7c16-4cc5-9252-24e45281b6df"
        Me.LorlaBexJuratPopup.TooltipText = "Inserts boilerplate jurat language at the end of the current document."
        Me.LorlaBexJuratPopup.UpdateCounter = 4
        '
        'LorlaBexAffidavitButton
        '
        Me.LorlaBexAffidavitButton.Caption = "Affidavit or other sworn or affirmed declaration"
        Me.LorlaBexAffidavitButton.ControlTag = "573fb6c9-b07e-41c8-a2ca-2d43faefc4d4"
        Me.LorlaBexAffidavitButton.Image = 3
        Me.LorlaBexAffidavitButton.ImageList = Me.SmallImageList
        Me.LorlaBexAffidavitButton.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.LorlaBexAffidavitButton.Style = AddinExpress.MSO.ADXMsoButtonStyle.adxMsoButtonIconAndCaption
        Me.LorlaBexAffidavitButton.UpdateCounter = 7
        '
        'LorlaBexAttorneyPrincipalButton
        '
        Me.LorlaBexAttorneyPrincipalButton.Caption = "Attorney-Principal"
        Me.LorlaBexAttorneyPrincipalButton.ControlTag = "cd71bb13-68f0-4b46-9898-ce702dde6493"
        Me.LorlaBexAttorneyPrincipalButton.Image = 3
        Me.LorlaBexAttorneyPrincipalButton.ImageList = Me.SmallImageList
        Me.LorlaBexAttorneyPrincipalButton.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.LorlaBexAttorneyPrincipalButton.Style = AddinExpress.MSO.ADXMsoButtonStyle.adxMsoButtonIconAndCaption
        Me.LorlaBexAttorneyPrincipalButton.UpdateCounter = 7
        '
        'LorlaBexIndividualWithOathButton
        '
        Me.LorlaBexIndividualWithOathButton.Caption = "Individual with oath or affirmation"
        Me.LorlaBexIndividualWithOathButton.ControlTag = "14ffa756-ce8b-4742-96b9-66311c0d9516"
        Me.LorlaBexIndividualWithOathButton.Image = 3
        Me.LorlaBexIndividualWithOathButton.ImageList = Me.SmallImageList
        Me.LorlaBexIndividualWithOathButton.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.LorlaBexIndividualWithOathButton.Style = AddinExpress.MSO.ADXMsoButtonStyle.adxMsoButtonIconAndCaption
        Me.LorlaBexIndividualWithOathButton.UpdateCounter = 7
        '
        'LorlaBexIndividualWithoutOathButton
        '
        Me.LorlaBexIndividualWithoutOathButton.Caption = "Individual without oath or affirmation"
        Me.LorlaBexIndividualWithoutOathButton.ControlTag = "712aef51-2a8e-4282-948b-dfc24a232917"
        Me.LorlaBexIndividualWithoutOathButton.Image = 3
        Me.LorlaBexIndividualWithoutOathButton.ImageList = Me.SmallImageList
        Me.LorlaBexIndividualWithoutOathButton.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.LorlaBexIndividualWithoutOathButton.Style = AddinExpress.MSO.ADXMsoButtonStyle.adxMsoButtonIconAndCaption
        Me.LorlaBexIndividualWithoutOathButton.UpdateCounter = 7
        '
        'LorlaBexBusinessRepresentativeButton
        '
        Me.LorlaBexBusinessRepresentativeButton.Caption = "Representative of business entity"
        Me.LorlaBexBusinessRepresentativeButton.ControlTag = "46f53992-c9f8-4999-916d-03817b537c87"
        Me.LorlaBexBusinessRepresentativeButton.Image = 3
        Me.LorlaBexBusinessRepresentativeButton.ImageList = Me.SmallImageList
        Me.LorlaBexBusinessRepresentativeButton.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.LorlaBexBusinessRepresentativeButton.Style = AddinExpress.MSO.ADXMsoButtonStyle.adxMsoButtonIconAndCaption
        Me.LorlaBexBusinessRepresentativeButton.UpdateCounter = 7
        '
        'AddinModule
        '
        Me.AddinName = "LorlaBex"
        Me.RegisterForAllUsers = True
        Me.SupportedApps = CType((AddinExpress.MSO.ADXOfficeHostApp.ohaWord), AddinExpress.MSO.ADXOfficeHostApp)

    End Sub
    Public Overrides Function GetContainer() As System.ComponentModel.IContainer
        If components Is Nothing Then
            components = New System.ComponentModel.Container
        End If
        GetContainer = components
    End Function
    <System.Runtime.InteropServices.ComRegisterFunctionAttribute()> _
    Public Shared Sub AddinRegister(ByVal t As System.Type)
        AddinExpress.MSO.ADXAddinModule.ADXRegister(t)
    End Sub
    <System.Runtime.InteropServices.ComUnregisterFunctionAttribute()> _
    Public Shared Sub AddinUnregister(ByVal t As System.Type)
        AddinExpress.MSO.ADXAddinModule.ADXUnregister(t)
    End Sub
    Public Overrides Sub UninstallControls()
        MyBase.UninstallControls()
    End Sub
End Class
