' Stand-in for Excel's object model (Excel is a host program, not to be had here): only the members
' that the BraraRen add-in calls, plus what the example host and the tests use to create, open,
' close and protect workbooks and to raise Excel's application events. A workbook holds three
' worksheets, the first of them active; cells are not modelled.
Imports System.IO
Imports System.Runtime.InteropServices

Namespace Excel

    Public Class _Application
        Private created As Integer

        Public ReadOnly Property Workbooks As New Workbooks(Me)

        Public Event NewWorkbook(ByVal Wb As Workbook)
        Public Event WorkbookOpen(ByVal Wb As Workbook)
        Public Event WindowActivate(ByVal Wb As Workbook, ByVal Wn As Object)
        Public Event WindowDeactivate(ByVal Wb As Workbook, ByVal Wn As Object)

        ''' <summary>The workbook opened or created last that is still open, or Nothing.</summary>
        Public ReadOnly Property ActiveWorkbook As Workbook
            Get
                Return Workbooks.List.LastOrDefault()
            End Get
        End Property

        Public ReadOnly Property ActiveSheet As Worksheet
            Get
                Return ActiveWorkbook?.Worksheets(0)
            End Get
        End Property

        Friend Function NextName() As String
            created += 1
            Return "Book" & created
        End Function

        Friend Sub Added(ByVal book As Workbook, ByVal opened As Boolean)
            Workbooks.List.Add(book)
            If opened Then RaiseEvent WorkbookOpen(book) Else RaiseEvent NewWorkbook(book)
            RaiseEvent WindowActivate(book, Nothing)
        End Sub

        Friend Sub Closed(ByVal book As Workbook)
            Workbooks.List.Remove(book)
            RaiseEvent WindowDeactivate(book, Nothing)
            If Workbooks.Count > 0 Then RaiseEvent WindowActivate(ActiveWorkbook, Nothing)
        End Sub
    End Class

    Public Class Workbooks
        Private ReadOnly app As _Application
        Friend ReadOnly List As New List(Of Workbook)

        Friend Sub New(ByVal app As _Application)
            Me.app = app
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        Public Function Add() As Workbook
            Dim book As New Workbook(app, app.NextName())
            app.Added(book, False)
            Return book
        End Function

        Public Function Open(ByVal Filename As String) As Workbook
            Dim book As New Workbook(app, Path.GetFileName(Filename))
            app.Added(book, True)
            Return book
        End Function
    End Class

    Public Class Workbook
        Private ReadOnly app As _Application

        Public ReadOnly Property Name As String
        Public ReadOnly Property Worksheets As New List(Of Worksheet)

        Friend Sub New(ByVal app As _Application, ByVal name As String)
            Me.app = app
            _Name = name
            For number As Integer = 1 To 3
                Worksheets.Add(New Worksheet With {.Name = "Sheet" & number})
            Next
        End Sub

        Public Sub Close()
            app.Closed(Me)
        End Sub
    End Class

    Public Class Worksheet
        Private protectionPassword As String = ""

        Public Property Name As String
        Public ReadOnly Property ProtectContents As Boolean

        Public Sub Protect(Optional ByVal Password As Object = "")
            _ProtectContents = True
            protectionPassword = CStr(Password)
        End Sub

        Public Sub Unprotect(Optional ByVal Password As Object = "")
            If CStr(Password) <> protectionPassword Then Throw New COMException("The password you supplied is not correct.")
            _ProtectContents = False
        End Sub
    End Class

End Namespace
