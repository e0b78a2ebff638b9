Imports Microsoft.Win32
Imports OfficeHost

Public Class LoadTests

    ''' <summary>
    ''' Gives the first comma-separated field of each control's host description for a location,
    ''' "ribbon" or "toolbar", in the host's order, so the assertions also check ordering.
    ''' </summary>
    Private Shared Function Captions(ByVal session As Session, ByVal where As String) As String()
        Return Host.Controls(session.Addin, where).Select(Function(c) Host.Describe(c.Item1).Split(","c)(0)).ToArray()
    End Function

    <Fact>
    Public Sub ExcelAddinShowsItsRibbonToolbarAndImages()
        Dim office As Session = Session.Excel()
        ' Two entries are captioned BranoBex ahead of the button; Session.Control returns the
        ' first match, which is the one whose IdMso is checked below.
        Assert.Equal({"BranoBex", "BranoBex", "Edit Document"}, Captions(office, "ribbon"))
        ' The command bar's own entry describes as "toolbar" plus its name; Session.Control skips
        ' ADXCommandBar entries, so only buttons can be looked up by caption.
        Assert.Equal({"toolbar AdxCommandBar1", "Edit Document"}, Captions(office, "toolbar"))
        Assert.Equal("TabHome", office.Control("ribbon", "BranoBex").IdMso)
        Dim big As ImageList = office.Control("ribbon", "Edit Document").ImageList
        Dim small As ImageList = office.Control("toolbar", "Edit Document").ImageList
        ' The key order fixes the indexes: 0 is the edit image and 1 is the lock image, which are
        ' the Image values the button tests assert.
        Assert.Equal({"edit_32.png", "lock_32.png"}, big.Images.Keys.Cast(Of String)())
        Assert.Equal(New Size(32, 32), big.Images(1).Size)
        Assert.Equal({"edit_16.png", "lock_16.png"}, small.Images.Keys.Cast(Of String)())
        Assert.Equal(New Size(16, 16), small.Images(1).Size)
    End Sub

    <Fact>
    Public Sub WordAddinShowsItsRibbonToolbarAndImages()
        Dim office As Session = Session.Word()
        Dim jurats() As String = {"Affidavit or other sworn or affirmed declaration", "Attorney-Principal", "Individual with oath or affirmation", "Individual without oath or affirmation", "Representative of business entity"}
        ' The jurat kinds follow Insert Jurat, one control each, and Concat keeps the expected
        ' sequence order-sensitive.
        Assert.Equal({"BranoBex", "BranoBex", "Edit Document", "Check Spelling", "Insert Jurat"}.Concat(jurats), Captions(office, "ribbon"))
        Assert.Equal({"toolbar BranoBex Toolbar", "Edit Document", "Check Spelling", "Insert Jurat"}.Concat(jurats), Captions(office, "toolbar"))
        Dim big As ImageList = office.Control("ribbon", "Check Spelling").ImageList
        Dim small As ImageList = office.Control("toolbar", "Check Spelling").ImageList
        ' Word adds spellcheck and wax-seal images after the two shared ones, so the check on
        ' index 3 reaches the last image.
        Assert.Equal({"edit_32.png", "lock_32.png", "spellcheck_32.png", "wax_seal_32.png"}, big.Images.Keys.Cast(Of String)())
        Assert.Equal(New Size(32, 32), big.Images(3).Size)
        Assert.Equal({"edit_16.png", "lock_16.png", "spellcheck_16.png", "wax_seal_16.png"}, small.Images.Keys.Cast(Of String)())
        Assert.Equal(New Size(16, 16), small.Images(3).Size)
    End Sub

    <Theory>
    <InlineData("BraraRen.AddinModule", ADXOfficeHostApp.ohaExcel, "BraraRen")>
    <InlineData("LorlaBex.AddinModule", ADXOfficeHostApp.ohaWord, "LorlaBex")>
    Public Sub RegisteringRecordsTheAddinForItsApplicationAndUnregisteringRemovesIt(ByVal progId As String, ByVal app As ADXOfficeHostApp, ByVal name As String)
        ' The registry path is the host's add-ins key for this application with the progId
        ' appended.
        Dim key As String = ADXAddinModule.AddinsKey(app) & "\" & progId
        Dim application As Object = If(app = ADXOfficeHostApp.ohaWord, CObj(New Word._Application()), New Excel._Application())
        ' Remembers whether the add-in was registered beforehand, so the last line can restore a
        ' registration that already existed.
        Dim wasRegistered As Boolean = Registry.LocalMachine.OpenSubKey(key) IsNot Nothing
        Host.Register(progId, True)
        ' Registering writes the name given in InlineData as FriendlyName.
        Assert.Equal(name, Registry.LocalMachine.OpenSubKey(key).GetValue("FriendlyName"))
        Assert.Contains(name, Host.LoadAddins(application, app).Select(Function(a) a.AddinName))
        Host.Register(progId, False)
        ' Unregistering removes the whole key, not only its values, so OpenSubKey returns Nothing.
        Assert.Null(Registry.LocalMachine.OpenSubKey(key))
        ' After unregistering, the host's add-in loading no longer lists the add-in for this
        ' application.
        Assert.DoesNotContain(name, Host.LoadAddins(application, app).Select(Function(a) a.AddinName))
        If wasRegistered Then Host.Register(progId, True)
    End Sub

End Class
