' The example host: does Office's part for the add-ins, on the Word and Excel stand-ins of stubs/.
'   OfficeHost register|unregister PROGID   what regasm does for the add-in with that ProgId
'   OfficeHost word|excel                   loads the add-ins registered for that application and
'                                           reads commands from standard input (see README)
Imports System.IO
Imports System.Runtime.InteropServices
Imports AddinExpress.MSO
Imports Microsoft.Win32

''' <summary>
''' Runs as a console host for Office add-ins. Main either registers or unregisters one add-in by
''' calling its own registration method through reflection, or creates a Word or Excel application
''' object and hands it to Run. Run loads each add-in listed in the registry for that application,
''' prints their controls, then carries out commands from standard input until input ends or "quit"
''' is read. Controls walks an add-in's ribbon tabs or toolbars depth first, and both listing and
''' clicking go through it, so a control hidden by a disabled parent can be neither seen nor
''' clicked. Members of Object values are resolved at run time.
''' </summary>
Public Module Host

    ''' <summary>
    ''' Without arguments args(0) throws, and an unknown first argument does nothing; the message
    ''' appends "ed", giving "registered" or "unregistered".
    ''' </summary>
    Public Sub Main(ByVal args() As String)
        Select Case args(0)
            Case "register", "unregister"
                Register(args(1), args(0) = "register")
                Console.WriteLine(args(0) & "ed " & args(1))
            Case "word"
                Run(New Word._Application(), ADXOfficeHostApp.ohaWord)
            Case "excel"
                Run(New Excel._Application(), ADXOfficeHostApp.ohaExcel)
        End Select
    End Sub

    ''' <summary>
    ''' As regasm does: finds the add-in class by its ProgId and calls its ComRegisterFunction or
    ''' ComUnregisterFunction method with its type.
    ''' </summary>
    Public Sub Register(ByVal progId As String, ByVal register As Boolean)
        ' The add-in is instantiated only to learn its run-time type, so its constructor runs even
        ' when unregistering.
        Dim addinType As Type = CreateObject(progId).GetType()
        Dim attribute As Type = If(register, GetType(ComRegisterFunctionAttribute), GetType(ComUnregisterFunctionAttribute))
        ' GetMethods returns public methods only; First throws when none carries the attribute,
        ' and Invoke with Nothing works only for a Shared method, which receives the type as its
        ' one argument.
        addinType.GetMethods().First(Function(m) m.IsDefined(attribute, False)).Invoke(Nothing, {addinType})
    End Sub

    ''' <summary>Creates the add-in with that ProgId and connects it to the application, as Office loads it.</summary>
    Public Function Load(ByVal progId As String, ByVal application As Object) As ADXAddinModule
        ' The created object is converted to ADXAddinModule at run time, so a ProgId of another
        ' kind of class fails here before OnConnection.
        Dim addin As ADXAddinModule = CreateObject(progId)
        addin.OnConnection(application)
        Return addin
    End Function

    ''' <summary>Loads every add-in registered for the application, for the current user or all users.</summary>
    Public Function LoadAddins(ByVal application As Object, ByVal app As ADXOfficeHostApp) As List(Of ADXAddinModule)
        Dim addins As New List(Of ADXAddinModule)
        ' The current-user hive is read first, so its add-ins come first in the list; a ProgId
        ' found under both hives is loaded twice.
        For Each hive As RegistryKey In {Registry.CurrentUser, Registry.LocalMachine}
            Using key As RegistryKey = hive.OpenSubKey(ADXAddinModule.AddinsKey(app))
                If key Is Nothing Then Continue For
                For Each progId As String In key.GetSubKeyNames()
                    addins.Add(Load(progId, application))
                Next
            End Using
        Next
        Return addins
    End Function

    ''' <summary>
    ''' The add-in's ribbon tabs ("ribbon") or toolbars ("toolbar") and every control under them,
    ''' parents first, with their depth. A disabled control's own controls are left out: Office does
    ''' not open it.
    ''' </summary>
    Public Function Controls(ByVal addin As ADXAddinModule, ByVal where As String) As List(Of Tuple(Of Object, Integer))
        Dim found As New List(Of Tuple(Of Object, Integer))
        For Each root As Object In addin.GetContainer().Components
            ' Only top-level components of the container are roots, and any "where" other than
            ' "ribbon" selects command bars.
            If If(where = "ribbon", TypeOf root Is ADXRibbonTab, TypeOf root Is ADXCommandBar) Then AddControl(found, root, 0)
        Next
        Return found
    End Function

    Private Sub AddControl(ByVal found As List(Of Tuple(Of Object, Integer)), ByVal control As Object, ByVal depth As Integer)
        found.Add(Tuple.Create(control, depth))
        ' Buttons are leaves and their Controls are never read.
        If TypeOf control Is ADXCommandBarButton OrElse TypeOf control Is ADXRibbonButton Then Return
        ' Command bars are always descended into, other controls only when enabled; for example a
        ' tab at depth 0 holding a group at 1 lists that group's button at 2 only if the group is
        ' enabled.
        If TypeOf control Is ADXCommandBar OrElse control.Enabled Then
            For Each child As Object In control.Controls
                AddControl(found, child, depth + 1)
            Next
        End If
    End Sub

    ''' <summary>Clicks the button with that caption on an add-in's ribbon or toolbar; False when none can be clicked.</summary>
    Public Function Click(ByVal addins As List(Of ADXAddinModule), ByVal where As String, ByVal caption As String) As Boolean
        For Each addin As ADXAddinModule In addins
            For Each control As Tuple(Of Object, Integer) In Controls(addin, where)
                Dim button As Object = control.Item1
                ' Add-ins are searched in load order and the first enabled button with that
                ' caption wins, so a duplicate caption in a later add-in is never clicked.
                If (TypeOf button Is ADXRibbonButton OrElse TypeOf button Is ADXCommandBarButton) AndAlso button.Caption = caption AndAlso button.Enabled Then
                    button.PerformClick()
                    Return True
                End If
            Next
        Next
        Return False
    End Function

    ''' <summary>A control as the user sees it: caption, whether enabled, pressed or down, image and tooltip.</summary>
    Public Function Describe(ByVal control As Object) As String
        ' A toolbar is shown by its name alone, without caption, state or image.
        If TypeOf control Is ADXCommandBar Then Return "toolbar " & control.CommandBarName
        Dim text As String = control.Caption & If(control.Enabled, "", " (disabled)")
        If TypeOf control Is ADXRibbonButton AndAlso control.ToggleButton Then text &= If(control.Pressed, ", pressed", ", not pressed")
        If TypeOf control Is ADXCommandBarButton Then text &= If(control.State = ADXMsoButtonState.adxMsoButtonDown, ", down", ", up")
        ' A negative Image means no image; otherwise the index and the image-list key at that
        ' index are shown.
        If control.Image >= 0 Then text &= ", image " & control.Image & " " & control.ImageList.Images.Keys(control.Image)
        If TypeOf control Is ADXCommandBarControl AndAlso control.TooltipText <> "" Then text &= ", tip: " & control.TooltipText
        Return text
    End Function

    Private Sub ShowControls(ByVal addins As List(Of ADXAddinModule))
        For Each addin As ADXAddinModule In addins
            For Each where As String In {"ribbon", "toolbar"}
                Console.WriteLine(addin.AddinName & " " & where & ":")
                For Each control As Tuple(Of Object, Integer) In Controls(addin, where)
                    ' Indent is two spaces plus two per depth level, so depth 0 gets 2 spaces and
                    ' depth 2 gets 6.
                    Console.WriteLine(New String(" "c, 2 * control.Item2 + 2) & Describe(control.Item1))
                Next
            Next
        Next
    End Sub

    Private Sub ShowDocument(ByVal application As Object)
        If TypeOf application Is Word._Application Then
            ' Word reports no document when none is open, since ActiveDocument would then fail.
            If application.Documents.Count = 0 Then Console.WriteLine("no document open") : Return
            Dim doc As Word.Document = application.ActiveDocument
            Console.WriteLine(doc.Name & ": protection " & doc.ProtectionType.ToString() & ", last check: " & doc.LastCheck)
            Console.Write(doc.ToString())
        Else
            Dim book As Excel.Workbook = application.ActiveWorkbook
            If book Is Nothing Then Console.WriteLine("no workbook open") : Return
            Console.WriteLine(book.Name & ": " & String.Join(", ", book.Worksheets.Select(Function(s) s.Name & If(s.ProtectContents, " protected", " not protected"))))
        End If
    End Sub

    Private Sub Run(ByVal application As Object, ByVal app As ADXOfficeHostApp)
        Dim addins As List(Of ADXAddinModule) = LoadAddins(application, app)
        Console.WriteLine("loaded: " & String.Join(", ", addins.Select(Function(a) a.AddinName)))
        ShowControls(addins)
        Dim isWord As Boolean = TypeOf application Is Word._Application
        Dim line As String = Console.ReadLine()
        ' The loop ends at end of input, when ReadLine returns Nothing, or on "quit" with any
        ' surrounding spaces.
        While line IsNot Nothing AndAlso line.Trim() <> "quit"
            ' Splitting into at most two parts keeps spaces in the argument: "click ribbon Save
            ' As" gives "click" and "ribbon Save As".
            Dim words() As String = line.Trim().Split(New Char() {" "c}, 2)
            Dim rest As String = If(words.Length > 1, words(1), "")
            Try
                Select Case words(0)
                    Case "new"
                        If isWord Then application.Documents.Add() Else application.Workbooks.Add()
                    Case "open"
                        ' Only the Word path is made absolute; the Excel path is passed as typed.
                        If isWord Then application.Documents.Open(Path.GetFullPath(rest)) Else application.Workbooks.Open(rest)
                    Case "close"
                        If isWord Then application.ActiveDocument.Close() Else application.ActiveWorkbook.Close()
                    Case "protect"
                        If isWord Then
                            ' Only form fields stay editable, and the rest of the line, possibly
                            ' empty, is the password.
                            application.ActiveDocument.Protect(Word.WdProtectionType.wdAllowOnlyFormFields, True, rest)
                        Else
                            For Each sheet As Excel.Worksheet In application.ActiveWorkbook.Worksheets
                                sheet.Protect(rest)
                            Next
                        End If
                    Case "grammar"
                        ' Any value other than exactly "on" turns grammar checking off.
                        application.Options.CheckGrammarWithSpelling = (rest = "on")
                    Case "click"
                        Dim target() As String = rest.Split(New Char() {" "c}, 2)
                        ' With no space after the place name, target(1) throws and the handler
                        ' below prints the error.
                        If Not Click(addins, target(0), target(1)) Then Console.WriteLine("no enabled control: " & rest)
                    Case "show"
                        ShowControls(addins)
                        ShowDocument(application)
                    Case Else
                        Console.WriteLine("commands: new, open FILE, close, protect [password], grammar on|off, click ribbon|toolbar CAPTION, show, quit")
                End Select
            Catch ex As Exception
                ' A failing command only prints its message, so the loop goes on with the next
                ' line.
                Console.WriteLine("error: " & ex.Message)
            End Try
            line = Console.ReadLine()
        End While
    End Sub

End Module
