' Stand-in for Add-in Express (namespace AddinExpress.MSO), which no package registry serves here: a
' small working replacement holding only the members that the add-ins and the example host call.
' Components add themselves to the module's container; OnConnection hands the module its host
' application and joins its application-event components to that application's events;
' PerformClick clicks a control as Office does; ADXRegister and ADXUnregister record the add-in under
' the Office add-ins key of the registry, where the host looks it up.
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports Microsoft.Win32

Namespace AddinExpress.MSO

    <Flags()> _
    Public Enum ADXOfficeHostApp
        ohaExcel = 1
        ohaWord = 2
    End Enum

    Public Enum ADXRibbons
        msrExcelWorkbook = 1
        msrWordDocument = 2
    End Enum

    Public Enum ADXRibbonXControlSize
        Regular
        Large
    End Enum

    Public Enum ADXMsoButtonStyle
        adxMsoButtonIconAndCaption = 3
    End Enum

    Public Enum ADXMsoButtonState
        adxMsoButtonUp = 0
        adxMsoButtonDown = -1
    End Enum

    ''' <summary>The ribbon control that raised an OnClick.</summary>
    Public Interface IRibbonControl
        ReadOnly Property Id As String
    End Interface

    Public Class ADXAddinModule
        Inherits Component

        Private ReadOnly ownComponents As IContainer = New Container()
        Private _HostApplication As Object

        Public Property AddinName As String
        Public Property RegisterForAllUsers As Boolean
        Public Property SupportedApps As ADXOfficeHostApp

        ''' <summary>The Office application that loaded the add-in; set by OnConnection.</summary>
        Public ReadOnly Property HostApplication As Object
            Get
                Return _HostApplication
            End Get
        End Property

        Public Overridable Function GetContainer() As IContainer
            Return ownComponents
        End Function

        ''' <summary>
        ''' Called by the host once it has created the add-in: keeps the application and joins the
        ''' module's Word and Excel event components to its events.
        ''' </summary>
        Public Sub OnConnection(ByVal application As Object)
            _HostApplication = application
            For Each component As Object In GetContainer().Components
                If TypeOf component Is ADXWordAppEvents Then CType(component, ADXWordAppEvents).ConnectTo(application)
                If TypeOf component Is ADXExcelAppEvents Then CType(component, ADXExcelAppEvents).ConnectTo(application)
            Next
        End Sub

        ''' <summary>Removes the controls of the module's toolbars.</summary>
        Public Overridable Sub UninstallControls()
            For Each bar As ADXCommandBar In GetContainer().Components.OfType(Of ADXCommandBar)()
                bar.Controls.Clear()
            Next
        End Sub

        ''' <summary>The registry key under which Office looks up the add-ins of an application.</summary>
        Public Shared Function AddinsKey(ByVal app As ADXOfficeHostApp) As String
            Return "Software\Microsoft\Office\" & app.ToString().Substring(3) & "\Addins"
        End Function

        ''' <summary>
        ''' Records the add-in of type t for each application in its SupportedApps, under the local
        ''' machine when it registers for all users, else under the current user.
        ''' </summary>
        Public Shared Sub ADXRegister(ByVal t As Type)
            Dim addin As ADXAddinModule = CType(Activator.CreateInstance(t), ADXAddinModule)
            For Each key As String In addin.AddinKeys(t)
                Using record As RegistryKey = addin.Hive.CreateSubKey(key)
                    record.SetValue("FriendlyName", addin.AddinName)
                    record.SetValue("LoadBehavior", 3)
                End Using
            Next
        End Sub

        Public Shared Sub ADXUnregister(ByVal t As Type)
            Dim addin As ADXAddinModule = CType(Activator.CreateInstance(t), ADXAddinModule)
            addin.UninstallControls()
            For Each key As String In addin.AddinKeys(t)
                addin.Hive.DeleteSubKeyTree(key, False)
            Next
        End Sub

        Private Function Hive() As RegistryKey
            Return If(RegisterForAllUsers, Registry.LocalMachine, Registry.CurrentUser)
        End Function

        Private Function AddinKeys(ByVal t As Type) As List(Of String)
            Dim keys As New List(Of String)
            For Each app As ADXOfficeHostApp In [Enum].GetValues(GetType(ADXOfficeHostApp))
                If (SupportedApps And app) = app Then keys.Add(AddinsKey(app) & "\" & Marshal.GenerateProgIdForType(t))
            Next
            Return keys
        End Function
    End Class

    ''' <summary>Ribbon tabs, groups, galleries and buttons: the properties they share.</summary>
    Public Class ADXRibbonControl
        Inherits Component
        Implements IRibbonControl

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Property Id As String Implements IRibbonControl.Id
        Public Property Caption As String
        Public Property Description As String
        Public Property ScreenTip As String
        Public Property SuperTip As String
        Public Property Ribbons As ADXRibbons
        Public Property Size As ADXRibbonXControlSize
        Public Property Image As Integer = -1
        Public Property ImageList As ImageList
        Public Property ImageTransparentColor As Color
        Public Property Enabled As Boolean = True
        Public ReadOnly Property Controls As New List(Of ADXRibbonControl)
    End Class

    Public Class ADXRibbonTab
        Inherits ADXRibbonControl

        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub

        Public Property IdMso As String
    End Class

    Public Class ADXRibbonGroup
        Inherits ADXRibbonControl

        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub
    End Class

    Public Class ADXRibbonGallery
        Inherits ADXRibbonControl

        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub
    End Class

    Public Class ADXRibbonButton
        Inherits ADXRibbonControl

        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub

        Public Property ToggleButton As Boolean
        Public Property Pressed As Boolean

        Public Event OnClick(ByVal sender As Object, ByVal control As IRibbonControl, ByVal pressed As Boolean)

        ''' <summary>A click as Office makes it: ignored when disabled; a toggle button flips Pressed first.</summary>
        Public Sub PerformClick()
            If Not Enabled Then Return
            If ToggleButton Then Pressed = Not Pressed
            RaiseEvent OnClick(Me, Me, Pressed)
        End Sub
    End Class

    Public Class ADXCommandBar
        Inherits Component

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Property CommandBarName As String
        Public Property CommandBarTag As String
        Public Property UpdateCounter As Integer
        Public ReadOnly Property Controls As New List(Of ADXCommandBarControl)
    End Class

    ''' <summary>Toolbar buttons and pop-ups: the properties they share.</summary>
    Public Class ADXCommandBarControl
        Inherits Component

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Property Caption As String
        Public Property ControlTag As String
        Public Property TooltipText As String
        Public Property BeginGroup As Boolean
        Public Property Style As ADXMsoButtonStyle
        Public Property UpdateCounter As Integer
        Public Property Image As Integer = -1
        Public Property ImageList As ImageList
        Public Property ImageTransparentColor As Color
        Public Property Enabled As Boolean = True
    End Class

    Public Class ADXCommandBarPopup
        Inherits ADXCommandBarControl

        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub

        Public ReadOnly Property Controls As New List(Of ADXCommandBarControl)
    End Class

    Public Class ADXCommandBarButton
        Inherits ADXCommandBarControl

        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub

        Public Property State As ADXMsoButtonState

        Public Event Click(ByVal sender As Object)

        ''' <summary>A click as Office makes it: ignored when disabled.</summary>
        Public Sub PerformClick()
            If Enabled Then RaiseEvent Click(Me)
        End Sub
    End Class

    ''' <summary>Word's application events, raised with the document as hostObj.</summary>
    Public Class ADXWordAppEvents
        Inherits Component

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Event DocumentOpen(ByVal sender As Object, ByVal hostObj As Object)
        Public Event NewDocument(ByVal sender As Object, ByVal hostObj As Object)
        Public Event WindowActivate(ByVal sender As Object, ByVal hostObj As Object, ByVal window As Object)
        Public Event WindowDeactivate(ByVal sender As Object, ByVal hostObj As Object, ByVal window As Object)

        Friend Sub ConnectTo(ByVal application As Word._Application)
            AddHandler application.DocumentOpen, Sub(doc) RaiseEvent DocumentOpen(Me, doc)
            AddHandler application.NewDocument, Sub(doc) RaiseEvent NewDocument(Me, doc)
            AddHandler application.WindowActivate, Sub(doc, window) RaiseEvent WindowActivate(Me, doc, window)
            AddHandler application.WindowDeactivate, Sub(doc, window) RaiseEvent WindowDeactivate(Me, doc, window)
        End Sub
    End Class

    ''' <summary>Excel's application events, raised with the workbook as hostObj.</summary>
    Public Class ADXExcelAppEvents
        Inherits Component

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Event NewWorkbook(ByVal sender As Object, ByVal hostObj As Object)
        Public Event WorkbookOpen(ByVal sender As Object, ByVal hostObj As Object)
        Public Event WindowActivate(ByVal sender As Object, ByVal hostObj As Object, ByVal window As Object)
        Public Event WindowDeactivate(ByVal sender As Object, ByVal hostObj As Object, ByVal window As Object)

        Friend Sub ConnectTo(ByVal application As Excel._Application)
            AddHandler application.NewWorkbook, Sub(book) RaiseEvent NewWorkbook(Me, book)
            AddHandler application.WorkbookOpen, Sub(book) RaiseEvent WorkbookOpen(Me, book)
            AddHandler application.WindowActivate, Sub(book, window) RaiseEvent WindowActivate(Me, book, window)
            AddHandler application.WindowDeactivate, Sub(book, window) RaiseEvent WindowDeactivate(Me, book, window)
        End Sub
    End Class

End Namespace
