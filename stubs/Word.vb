' Stand-in for Word's object model (Word is a host program, not to be had here): only the members that
' the LorlaBex add-in calls, plus what the example host and the tests use to create, open, close and
' protect documents and to raise Word's application events. A document is a list of runs: text
' (vbCr ends a paragraph, a form feed is a page break), text form fields and REF fields. Typing goes
' to the selection. Fonts and paragraph settings are kept, not rendered.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions

Namespace Word

    Public Enum WdProtectionType
        wdNoProtection = -1
        wdAllowOnlyFormFields = 2
    End Enum

    Public Enum WdFieldType
        wdFieldRef = 3
        wdFieldFormTextInput = 70
        wdFieldFormCheckBox = 71
    End Enum

    Public Enum WdTextFormFieldType
        wdRegularText = 0
        wdNumberText = 1
    End Enum

    Public Enum WdLanguageID
        wdEnglishUS = 1033
    End Enum

    Public Enum WdUnits
        wdStory = 6
    End Enum

    Public Enum WdBreakType
        wdPageBreak = 7
    End Enum

    Public Enum WdLineSpacing
        wdLineSpaceSingle = 0
        wdLineSpace1pt5 = 1
        wdLineSpaceDouble = 2
    End Enum

    Public Enum WdParagraphAlignment
        wdAlignParagraphLeft = 0
        wdAlignParagraphCenter = 1
        wdAlignParagraphJustify = 3
    End Enum

    Public Class _Application
        Private created As Integer

        Public ReadOnly Property Documents As New Documents(Me)
        Public ReadOnly Property Options As New Options()

        Public Event DocumentOpen(ByVal Doc As Document)
        Public Event NewDocument(ByVal Doc As Document)
        Public Event WindowActivate(ByVal Doc As Document, ByVal Wn As Object)
        Public Event WindowDeactivate(ByVal Doc As Document, ByVal Wn As Object)

        ''' <summary>The document opened or created last that is still open; Word refuses it when none is.</summary>
        Public ReadOnly Property ActiveDocument As Document
            Get
                If Documents.Count = 0 Then Throw New COMException("This command is not available because no document is open.")
                Return Documents.List.Last()
            End Get
        End Property

        Public ReadOnly Property Selection As Selection
            Get
                Return ActiveDocument.Selection
            End Get
        End Property

        Public Function InchesToPoints(ByVal Inches As Single) As Single
            Return Inches * 72
        End Function

        Friend Function NextName() As String
            created += 1
            Return "Document" & created
        End Function

        Friend Sub Added(ByVal doc As Document, ByVal opened As Boolean)
            Documents.List.Add(doc)
            If opened Then RaiseEvent DocumentOpen(doc) Else RaiseEvent NewDocument(doc)
            RaiseEvent WindowActivate(doc, Nothing)
        End Sub

        Friend Sub Closed(ByVal doc As Document)
            Documents.List.Remove(doc)
            RaiseEvent WindowDeactivate(doc, Nothing)
            If Documents.Count > 0 Then RaiseEvent WindowActivate(ActiveDocument, Nothing)
        End Sub
    End Class

    Public Class Options
        Public Property CheckGrammarWithSpelling As Boolean = True
    End Class

    Public Class Documents
        Private ReadOnly app As _Application
        Friend ReadOnly List As New List(Of Document)

        Friend Sub New(ByVal app As _Application)
            Me.app = app
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        Public Function Add() As Document
            Dim doc As New Document(app, app.NextName())
            app.Added(doc, False)
            Return doc
        End Function

        ''' <summary>
        ''' Opens a text file, a paragraph a line, with {FORMTEXT Name: result} for a text form field,
        ''' {FORMCHECKBOX Name: } for a check box form field and {REF Name: shown text} for a cross-reference.
        ''' </summary>
        Public Function Open(ByVal FileName As String) As Document
            Dim doc As New Document(app, Path.GetFileName(FileName))
            For Each line As String In File.ReadAllLines(FileName)
                Dim at As Integer = 0
                For Each field As Match In Regex.Matches(line, "\{(FORMTEXT|FORMCHECKBOX|REF) ([^:}]+): ?([^}]*)\}")
                    doc.Items.Add(line.Substring(at, field.Index - at))
                    If field.Groups(1).Value = "REF" Then
                        doc.Items.Add(New Field(doc, field.Groups(2).Value, field.Groups(3).Value))
                    Else
                        Dim type As WdFieldType = If(field.Groups(1).Value = "FORMTEXT", WdFieldType.wdFieldFormTextInput, WdFieldType.wdFieldFormCheckBox)
                        doc.Items.Add(New FormField With {.Name = field.Groups(2).Value, .Result = field.Groups(3).Value, .Type = type})
                    End If
                    at = field.Index + field.Length
                Next
                doc.Items.Add(line.Substring(at) & vbCr)
            Next
            app.Added(doc, True)
            Return doc
        End Function
    End Class

    Public Class Document
        Private ReadOnly app As _Application
        Private protectionPassword As String = ""
        Private _ProtectionType As WdProtectionType = WdProtectionType.wdNoProtection

        ''' <summary>The runs in order: strings, FormField and Field objects.</summary>
        Public ReadOnly Items As New List(Of Object)
        Public ReadOnly Property Name As String
        Public ReadOnly Property Sections As New List(Of Section) From {New Section()}
        Friend ReadOnly Property Selection As Selection
        ''' <summary>Which check ran last, for the host to show.</summary>
        Public Property LastCheck As String = "none"

        Friend Sub New(ByVal app As _Application, ByVal name As String)
            Me.app = app
            _Name = name
            _Selection = New Selection(Me)
        End Sub

        Public ReadOnly Property ProtectionType As WdProtectionType
            Get
                Return _ProtectionType
            End Get
        End Property

        Public Sub Protect(ByVal Type As WdProtectionType, Optional ByVal NoReset As Object = False, Optional ByVal Password As Object = "")
            _ProtectionType = Type
            protectionPassword = CStr(Password)
        End Sub

        Public Sub Unprotect(Optional ByVal Password As Object = "")
            If CStr(Password) <> protectionPassword Then Throw New COMException("The password is incorrect.")
            _ProtectionType = WdProtectionType.wdNoProtection
        End Sub

        ''' <summary>A copy, so that the document may change while a For Each walks it.</summary>
        Public ReadOnly Property FormFields As List(Of FormField)
            Get
                Return Items.OfType(Of FormField)().ToList()
            End Get
        End Property

        ''' <summary>The REF fields, as a copy.</summary>
        Public ReadOnly Property Fields As List(Of Field)
            Get
                Return Items.OfType(Of Field)().ToList()
            End Get
        End Property

        Public Sub CheckSpelling()
            LastCheck = "spelling"
        End Sub

        Public Sub CheckGrammar()
            LastCheck = "spelling and grammar"
        End Sub

        Public Sub Close()
            app.Closed(Me)
        End Sub

        ''' <summary>The text, a paragraph a line, with the fields in the notation that Open reads.</summary>
        Public Overrides Function ToString() As String
            Return String.Concat(Items).Replace(vbFormFeed, "<page break>" & vbCr).Replace(vbCr, vbLf)
        End Function
    End Class

    Public Class Section
        Public ReadOnly Property Range As New Range()
    End Class

    Public Class Range
        Public Property Text As String = ""
        Public Property NoProofing As Integer
        Public Property LanguageID As WdLanguageID
    End Class

    Public Class TextInput
        Private ReadOnly field As FormField
        Private _Type As WdTextFormFieldType = WdTextFormFieldType.wdRegularText

        Friend Sub New(ByVal field As FormField)
            Me.field = field
        End Sub

        ''' <summary>As in Word, only a text form field has a text input type; any other field fails.</summary>
        Public Property Type As WdTextFormFieldType
            Get
                If field.Type <> WdFieldType.wdFieldFormTextInput Then Throw New COMException("The TextInput object is only available for a text form field.")
                Return _Type
            End Get
            Set(ByVal value As WdTextFormFieldType)
                _Type = value
            End Set
        End Property
    End Class

    Public Class FormField
        Public Property Name As String
        Public Property Result As String = ""
        Public Property Type As WdFieldType = WdFieldType.wdFieldFormTextInput
        Public ReadOnly Property TextInput As TextInput = New TextInput(Me)
        Public ReadOnly Property Range As New Range()

        Public Overrides Function ToString() As String
            Return If(Type = WdFieldType.wdFieldFormCheckBox, "{FORMCHECKBOX ", "{FORMTEXT ") & Name & ": " & Result & "}"
        End Function
    End Class

    ''' <summary>A REF field: shows the result of the form field that it names.</summary>
    Public Class Field
        Private ReadOnly doc As Document
        Private ReadOnly target As String

        Public ReadOnly Property Type As WdFieldType = WdFieldType.wdFieldRef
        Public ReadOnly Property Result As New Range()

        Friend Sub New(ByVal doc As Document, ByVal target As String, ByVal shown As String)
            Me.doc = doc
            Me.target = target
            Result.Text = shown
        End Sub

        Public Sub Update()
            Dim source As FormField = doc.FormFields.Find(Function(f) f.Name = target)
            Result.Text = If(source Is Nothing, "Error! Reference source not found.", source.Result)
        End Sub

        Public Sub [Select]()
            doc.Selection.SelectItem(Me)
        End Sub

        Public Overrides Function ToString() As String
            Return "{REF " & target & ": " & Result.Text & "}"
        End Function
    End Class

    ''' <summary>Where typing goes: a point in the document's runs, or a selected field that typing replaces.</summary>
    Public Class Selection
        Private ReadOnly doc As Document
        Private position As Integer
        Private selected As Object

        Public ReadOnly Property Font As New Font()
        Public ReadOnly Property ParagraphFormat As New ParagraphFormat()
        Public ReadOnly Property FormFields As FormFields
        Public ReadOnly Property Range As New Range()

        Friend Sub New(ByVal doc As Document)
            Me.doc = doc
            _FormFields = New FormFields(Me)
        End Sub

        Public Sub EndKey(ByVal Unit As WdUnits)
            selected = Nothing
            position = doc.Items.Count
        End Sub

        Public Sub InsertBreak(ByVal Type As WdBreakType)
            Insert(vbFormFeed)
        End Sub

        Public Sub TypeText(ByVal Text As String)
            Insert(Text)
        End Sub

        Public Sub TypeParagraph()
            Insert(vbCr)
        End Sub

        Friend Sub SelectItem(ByVal item As Object)
            selected = item
        End Sub

        ''' <summary>Inserts at the selection, replacing a selected field; a protected document refuses it.</summary>
        Friend Sub Insert(ByVal item As Object)
            If doc.ProtectionType <> WdProtectionType.wdNoProtection Then Throw New COMException("This method or property is not available because the document is protected.")
            If selected IsNot Nothing Then
                position = doc.Items.IndexOf(selected)
                doc.Items.Remove(selected)
                selected = Nothing
            End If
            doc.Items.Insert(position, item)
            position += 1
        End Sub

        ''' <summary>The lowest free name of Text1, Text2, ..., as Word names a new form field's bookmark.</summary>
        Friend Function NewFieldName() As String
            Dim number As Integer = 1
            While doc.FormFields.Exists(Function(f) f.Name = "Text" & number)
                number += 1
            End While
            Return "Text" & number
        End Function
    End Class

    Public Class FormFields
        Private ReadOnly selection As Selection

        Friend Sub New(ByVal selection As Selection)
            Me.selection = selection
        End Sub

        ''' <summary>Adds a text form field at the selection.</summary>
        Public Function Add(ByVal Range As Range, ByVal Type As WdFieldType) As FormField
            Dim field As New FormField With {.Name = selection.NewFieldName(), .Type = Type}
            selection.Insert(field)
            Return field
        End Function
    End Class

    Public Class Font
        Public Property Name As String
        Public Property Size As Single
        Public Property Bold As Boolean
        Public Property Italic As Boolean
    End Class

    Public Class ParagraphFormat
        Public Property LineSpacingRule As WdLineSpacing
        Public Property Alignment As WdParagraphAlignment
        Public Property LeftIndent As Single
        Public Property SpaceBeforeAuto As Integer
        Public Property SpaceAfterAuto As Integer

        ''' <summary>Back to the paragraph settings of the style.</summary>
        Public Sub Reset()
            LineSpacingRule = WdLineSpacing.wdLineSpaceSingle
            Alignment = WdParagraphAlignment.wdAlignParagraphLeft
            LeftIndent = 0
            SpaceBeforeAuto = 0
            SpaceAfterAuto = 0
        End Sub
    End Class

End Namespace
