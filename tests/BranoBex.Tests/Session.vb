Imports System.IO
Imports OfficeHost

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>An add-in loaded and connected by the example host, and the stand-in application it runs in.</summary>
Public Class Session
    Public ReadOnly Application As Object
    Public ReadOnly Addin As ADXAddinModule

    Private Sub New(ByVal progId As String, ByVal application As Object)
        ' My.Application lives in the call context, which each test gets anew: the last test's add-in
        ' log is left holding the log file open until it is finalized, and Mono lets no second writer in.
        GC.Collect()
        GC.WaitForPendingFinalizers()
        Me.Application = application
        Addin = Host.Load(progId, application)
    End Sub

    Public Shared Function Word() As Session
        Return New Session("LorlaBex.AddinModule", New Word._Application())
    End Function

    Public Shared Function Excel() As Session
        Return New Session("BraraRen.AddinModule", New Excel._Application())
    End Function

    ''' <summary>Opens a Word document written in the host's notation, a paragraph a line.</summary>
    Public Function Open(ByVal ParamArray lines() As String) As Word.Document
        Dim file As String = Path.GetTempFileName()
        IO.File.WriteAllLines(file, lines)
        Return Application.Documents.Open(file)
    End Function

    Public Function Control(ByVal where As String, ByVal caption As String) As Object
        Return Host.Controls(Addin, where).Select(Function(c) c.Item1).First(Function(c) Not TypeOf c Is ADXCommandBar AndAlso c.Caption = caption)
    End Function

    ''' <summary>
    ''' Clicks a control through the host; each window that opens meanwhile is handed to answer, or
    ''' closed. Returns the titles of those windows.
    ''' </summary>
    Public Function Click(ByVal where As String, ByVal caption As String, Optional ByVal answer As Action(Of Form) = Nothing) As List(Of String)
        Dim titles As New List(Of String)
        Using timer As New Timer With {.Interval = 200}
            AddHandler timer.Tick, Sub()
                                       For Each form As Form In System.Windows.Forms.Application.OpenForms.Cast(Of Form)().ToList()
                                           titles.Add(form.Text)
                                           If answer Is Nothing Then form.Close() Else answer(form)
                                       Next
                                   End Sub
            timer.Start()
            Assert.True(Host.Click(New List(Of ADXAddinModule) From {Addin}, where, caption))
        End Using
        Return titles
    End Function

    ''' <summary>Answers the state dialog by picking state (Nothing: no choice) and pressing Insert Jurat.</summary>
    Public Shared Function ChooseState(ByVal state As String, Optional ByVal preselected As List(Of Object) = Nothing) As Action(Of Form)
        Return Sub(form)
                   Dim states As ComboBox = form.Controls.OfType(Of ComboBox)().Single()
                   preselected?.Add(states.SelectedItem)
                   states.SelectedItem = state
                   form.Controls.OfType(Of Button)().Single().PerformClick()
               End Sub
    End Function
End Class
