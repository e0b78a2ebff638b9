' Excel add-in module that adds an "Edit Document" toggle to a ribbon group and a command bar
' button. Both buttons call ProtectOrUnprotect. That method protects or unprotects every worksheet
' in the active workbook, based on the active sheet's current protection. It then calls
' UpdateButtonStatus to set both buttons' enabled, pressed and image state from that protection.
' Workbook-open, new-workbook and window activate/deactivate events also call UpdateButtonStatus,
' so the buttons follow whichever workbook is active.
Imports System.ComponentModel
Imports System.Resources
Imports System.Runtime.InteropServices
Imports AddinExpress.MSO

<ProgId("BraraRen.AddinModule")> _
<GuidAttribute("CDA7F2A0-2C77-4C0E-B695-27C85145E4D4")> _
Partial Public Class AddinModule
    Inherits AddinExpress.MSO.ADXAddinModule

    ''' <summary>
    ''' Its IdMso names Excel's built-in Home tab, and it shows only in the workbook ribbon.
    ''' </summary>
    Friend WithEvents BranoBexRibbonTab As AddinExpress.MSO.ADXRibbonTab
    Friend WithEvents BranoBexCommandBar As AddinExpress.MSO.ADXCommandBar
    Friend WithEvents BranoBexRibbonGroup As AddinExpress.MSO.ADXRibbonGroup
    ''' <summary>
    ''' In both image lists, index 0 is the edit image and index 1 is the lock image.
    ''' UpdateButtonStatus picks images by these numbers, so the order must not change.
    ''' </summary>
    Friend WithEvents BigImageList As System.Windows.Forms.ImageList
    Friend WithEvents SmallImageList As System.Windows.Forms.ImageList
    Friend WithEvents BranoBexRibbonEditButton As AddinExpress.MSO.ADXRibbonButton
    Friend WithEvents BranoBexEditButton As AddinExpress.MSO.ADXCommandBarButton
    ''' <summary>
    ''' Source of the workbook and window events that resynchronize the buttons.
    ''' </summary>
    Friend WithEvents adxExcelEvents As AddinExpress.MSO.ADXExcelAppEvents

    ' NOTE: The following procedure is required by the component designer
    ' It can be modified using the component designer.  
    ' Do not modify it using the code editor.
    Private components As System.ComponentModel.IContainer
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AddinModule))
        Me.BranoBexRibbonTab = New AddinExpress.MSO.ADXRibbonTab(Me.components)
        Me.BranoBexRibbonGroup = New AddinExpress.MSO.ADXRibbonGroup(Me.components)
        Me.BranoBexRibbonEditButton = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.BigImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.BranoBexCommandBar = New AddinExpress.MSO.ADXCommandBar(Me.components)
        Me.BranoBexEditButton = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.SmallImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.adxExcelEvents = New AddinExpress.MSO.ADXExcelAppEvents(Me.components)
        '
        'BranoBexRibbonTab
        '
        Me.BranoBexRibbonTab.Caption = "BranoBex"
        Me.BranoBexRibbonTab.Controls.Add(Me.BranoBexRibbonGroup)
        Me.BranoBexRibbonTab.Id = "adxRibbonTab_c49dacd242a94a33a4f2bf11e6401f38"
        Me.BranoBexRibbonTab.IdMso = "TabHome"
        Me.BranoBexRibbonTab.Ribbons = CType(AddinExpress.MSO.ADXRibbons.msrExcelWorkbook, AddinExpress.MSO.ADXRibbons)
        '
        'BranoBexRibbonGroup
        '
        Me.BranoBexRibbonGroup.Caption = "BranoBex"
        Me.BranoBexRibbonGroup.Controls.Add(Me.BranoBexRibbonEditButton)
        Me.BranoBexRibbonGroup.Id = "adxRibbonGroup_25947a3c130a4786a87117726db2de83"
        Me.BranoBexRibbonGroup.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.BranoBexRibbonGroup.Ribbons = CType(AddinExpress.MSO.ADXRibbons.msrExcelWorkbook, AddinExpress.MSO.ADXRibbons)
        '
        'BranoBexRibbonEditButton
        '
        Me.BranoBexRibbonEditButton.Caption = "Edit Document"
        Me.BranoBexRibbonEditButton.Id = "adxRibbonButton_56413bed755e49ccbfc611019f04a25a"
        Me.BranoBexRibbonEditButton.Image = 0
        Me.BranoBexRibbonEditButton.ImageList = Me.BigImageList
        Me.BranoBexRibbonEditButton.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.BranoBexRibbonEditButton.Ribbons = CType(AddinExpress.MSO.ADXRibbons.msrExcelWorkbook, AddinExpress.MSO.ADXRibbons)
        Me.BranoBexRibbonEditButton.Size = AddinExpress.MSO.ADXRibbonXControlSize.Large
        Me.BranoBexRibbonEditButton.SuperTip = "Click this button to change between editing modes such as locked where you can ty" & _
            "pe into only certain spaces, or unlocked where you can edit anything - includin" & _
            "g potentially deleting formulas!"
        Me.BranoBexRibbonEditButton.ToggleButton = True
        '
        'BigImageList
        '
        Me.BigImageList.ImageStream = CType(resources.GetObject("BigImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.BigImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.BigImageList.Images.SetKeyName(0, "edit_32.png")
        Me.BigImageList.Images.SetKeyName(1, "lock_32.png")
        '
        'BranoBexCommandBar
        '
        Me.BranoBexCommandBar.CommandBarName = "AdxCommandBar1"
        Me.BranoBexCommandBar.CommandBarTag = "b49290fe-4717-44fb-adff-eb717a106bd0"
        Me.BranoBexCommandBar.Controls.Add(Me.BranoBexEditButton)
        Me.BranoBexCommandBar.UpdateCounter = 11
        '
        'BranoBexEditButton
        '
        Me.BranoBexEditButton.Caption = "Edit Document"
        Me.BranoBexEditButton.ControlTag = "d2852fb0-5c7c-43b6-a653-55a9cf2414a1"
        Me.BranoBexEditButton.Image = 0
        Me.BranoBexEditButton.ImageList = Me.SmallImageList
        Me.BranoBexEditButton.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.BranoBexEditButton.Style = AddinExpress.MSO.ADXMsoButtonStyle.adxMsoButtonIconAndCaption
        Me.BranoBexEditButton.UpdateCounter = 8
        '
        'SmallImageList
        '
        Me.SmallImageList.ImageStream = CType(resources.GetObject("SmallImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.SmallImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.SmallImageList.Images.SetKeyName(0, "edit_16.png")
        Me.SmallImageList.Images.SetKeyName(1, "lock_16.png")
        '
        'AddinName
        '
        Me.AddinName = "BraraRen"
        Me.RegisterForAllUsers = True
        Me.SupportedApps = AddinExpress.MSO.ADXOfficeHostApp.ohaExcel

    End Sub

    ''' <summary>
    ''' Creates the container on demand, so callers get a usable container even before
    ''' InitializeComponent has run.
    ''' </summary>
    Public Overrides Function GetContainer() As System.ComponentModel.IContainer
        If components Is Nothing Then
            components = New System.ComponentModel.Container
        End If
        GetContainer = components
    End Function

    ''' <summary>
    ''' Runs when the assembly is registered for COM and hands registration to the add-in library.
    ''' </summary>
    <System.Runtime.InteropServices.ComRegisterFunctionAttribute()> _
    Overloads Public Shared Sub AddinRegister(ByVal t As Type)
        AddinExpress.MSO.ADXAddinModule.ADXRegister(t)
    End Sub

    <System.Runtime.InteropServices.ComUnregisterFunctionAttribute()> _
    Overloads Public Shared Sub AddinUnregister(ByVal t As Type)
        AddinExpress.MSO.ADXAddinModule.ADXUnregister(t)
    End Sub

    Public Overrides Sub UninstallControls()
        MyBase.UninstallControls()
    End Sub

    ''' <summary>
    ''' InitializeComponent must run here, or the WithEvents controls would be Nothing when the
    ''' event handlers fire.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        InitializeComponent()

    End Sub


    ''' <summary>
    ''' Typed view of the host, used by every Excel call in this module.
    ''' </summary>
    Public ReadOnly Property ExcelApp() As Excel._Application
        Get
            Return HostApplication
        End Get
    End Property

    ''' <summary>
    ''' Keeps the command bar button and the ribbon toggle in step with the active workbook. With no
    ''' workbook open, both are disabled. Otherwise they show pressed with the lock image when the
    ''' active sheet is protected, and unpressed with the edit image when it is not. Errors are only
    ''' logged because this runs from window and workbook events.
    ''' </summary>
    Private Sub UpdateButtonStatus()
        Try
            ' Reading ActiveSheet is only attempted when at least one workbook is open.
            If ExcelApp.Workbooks.Count > 0 Then
                ' Enable the controls
                BranoBexEditButton.Enabled = True
                BranoBexRibbonEditButton.Enabled = True

                ' Set the "pressed" status according to the active sheet's protection status
                If ExcelApp.ActiveSheet.ProtectContents Then
                    ' Workbook is locked
                    BranoBexEditButton.State = AddinExpress.MSO.ADXMsoButtonState.adxMsoButtonDown
                    ' Image 1 is the lock image.
                    BranoBexEditButton.Image = 1

                    BranoBexRibbonEditButton.Pressed = True
                    BranoBexRibbonEditButton.Image = 1
                Else
                    ' Workbook is unlocked
                    BranoBexEditButton.State = AddinExpress.MSO.ADXMsoButtonState.adxMsoButtonUp
                    ' Image 0 is the edit image.
                    BranoBexEditButton.Image = 0

                    BranoBexRibbonEditButton.Pressed = False
                    BranoBexRibbonEditButton.Image = 0
                End If
            Else
                ' Disable the buttons
                BranoBexEditButton.Enabled = False
                BranoBexRibbonEditButton.Enabled = False
                ' Clears the toggle, so it does not stay pressed from the last workbook while
                ' disabled.
                BranoBexRibbonEditButton.Pressed = False
            End If
        Catch ex As Exception
            My.Application.Log.WriteEntry("Could not update button status")
            My.Application.Log.WriteException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Toggles the active workbook between locked and unlocked: when the active sheet is not
    ''' protected every worksheet is protected, else every worksheet is unprotected.
    ''' </summary>
    Private Sub ProtectOrUnprotect()
        Try
            If ExcelApp.Workbooks.Count > 0 Then
                ' Only the active sheet decides the direction; other sheets' protection is not
                ' checked. For example, if the active sheet is unprotected and another sheet is
                ' protected, every sheet gets Protect called on it. If a call throws partway
                ' through, sheets already handled keep their new state.
                If Not ExcelApp.ActiveSheet.ProtectContents Then
                    ' Lock the workbook
                    For Each sheet As Excel.Worksheet In ExcelApp.ActiveWorkbook.Worksheets
                        sheet.Protect()
                    Next
                Else
                    ' Unlock the workbook
                    For Each sheet As Excel.Worksheet In ExcelApp.ActiveWorkbook.Worksheets
                        sheet.Unprotect()
                    Next
                End If
            Else
                ' We have no workbooks open, thus nothing to do
            End If
        Catch ex As Exception
            ' The error is shown to the user because this path starts from a button click, unlike
            ' UpdateButtonStatus.
            MsgBox("Could not change the editing mode on the current workbook due to an error:" + vbNewLine + ex.Message, MsgBoxStyle.OkOnly, "Error Changing Editing Mode")
            My.Application.Log.WriteEntry("Could not change protection mode of the active workbook.")
            My.Application.Log.WriteException(ex)
        End Try
        ' Always update the button status, no matter what happened
        UpdateButtonStatus()
    End Sub

    ''' <summary>
    ''' Handles the command bar button.
    ''' </summary>
    Private Sub BranoBexEditButon_Click(ByVal sender As Object) Handles BranoBexEditButton.Click
        ' Toggle the Excel workbook's state depeninding on whether or not it's locked or unlocked
        Call ProtectOrUnprotect()

    End Sub

    ''' <summary>
    ''' The pressed argument is ignored; the sheet's protection decides the action. The
    ''' UpdateButtonStatus call that follows then resets Pressed to match, even when the toggle
    ''' failed.
    ''' </summary>
    Private Sub BranoBexRibbonEditButton_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles BranoBexRibbonEditButton.OnClick
        ' Toggle the Excel workbook's state depeninding on whether or not it's locked or unlocked
        Call ProtectOrUnprotect()

    End Sub

    ''' <summary>
    ''' This event and the three below are the only triggers besides the clicks that refresh the
    ''' buttons.
    ''' </summary>
    Private Sub adxExcelEvents_NewWorkbook(ByVal sender As Object, ByVal hostObj As Object) Handles adxExcelEvents.NewWorkbook
        Call UpdateButtonStatus()
    End Sub

    Private Sub adxExcelEvents_WindowActivate(ByVal sender As Object, ByVal hostObj As Object, ByVal window As Object) Handles adxExcelEvents.WindowActivate
        Call UpdateButtonStatus()
    End Sub

    ''' <summary>
    ''' Also refreshes on deactivation, so the buttons are recomputed from whatever state Excel
    ''' reports at that moment.
    ''' </summary>
    Private Sub adxExcelEvents_WindowDeactivate(ByVal sender As Object, ByVal hostObj As Object, ByVal window As Object) Handles adxExcelEvents.WindowDeactivate
        Call UpdateButtonStatus()
    End Sub

    Private Sub adxExcelEvents_WorkbookOpen(ByVal sender As Object, ByVal hostObj As Object) Handles adxExcelEvents.WorkbookOpen
        Call UpdateButtonStatus()

    End Sub


End Class
