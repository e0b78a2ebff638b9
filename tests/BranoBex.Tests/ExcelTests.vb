''' <summary>
''' Tests the Excel add-in's Edit Document button against worksheet protection. Each test loads the
''' add-in into a fresh Excel application through Session and clicks controls through the host. The
''' ribbon and toolbar copies of the button are expected to stay in step: the ribbon shows Pressed,
''' the toolbar shows State, and both use Image index 0 or 1.
''' </summary>
Public Class ExcelTests

    ''' <summary>
    ''' Returns one ProtectContents flag per worksheet, in Worksheets order, so a single assertion
    ''' covers the whole workbook; a new workbook is expected to hold three sheets.
    ''' </summary>
    Private Shared Function Protection(ByVal book As Excel.Workbook) As Boolean()
        Return book.Worksheets.Select(Function(s) s.ProtectContents).ToArray()
    End Function

    <Fact>
    Public Sub EditDocumentLocksThenUnlocksEveryWorksheet()
        Dim office As Session = Session.Excel()
        Dim book As Excel.Workbook = office.Application.Workbooks.Add()
        ' Click returns the titles of windows that opened during the click, so an empty list means
        ' no message box appeared.
        Assert.Empty(office.Click("ribbon", "Edit Document"))
        Assert.Equal({True, True, True}, Protection(book))
        ' The click went through the ribbon, so this checks that the toolbar copy was updated as
        ' well.
        Assert.Equal(ADXMsoButtonState.adxMsoButtonDown, office.Control("toolbar", "Edit Document").State)
        Assert.Empty(office.Click("toolbar", "Edit Document"))
        Assert.Equal({False, False, False}, Protection(book))
        Assert.False(office.Control("ribbon", "Edit Document").Pressed)
    End Sub

    <Fact>
    Public Sub EditDocumentOnAPasswordProtectedWorkbookShowsTheErrorAndResyncsTheButtons()
        Dim office As Session = Session.Excel()
        Dim book As Excel.Workbook = office.Application.Workbooks.Add()
        ' Only the first sheet gets a password, so the unlock cannot finish on every sheet.
        book.Worksheets(0).Protect("secret")
        Assert.Equal({"Error Changing Editing Mode"}, office.Click("ribbon", "Edit Document"))
        ' The first sheet stays locked and the other two stay unlocked, so the failed click leaves
        ' the workbook as it was.
        Assert.Equal({True, False, False}, Protection(book))
        Dim button As Object = office.Control("toolbar", "Edit Document")
        Assert.Equal(ADXMsoButtonState.adxMsoButtonDown, button.State)
        ' Index 1 is the lock image, judging by the image key order that LoadTests checks.
        Assert.Equal(1, button.Image)
    End Sub

    <Fact>
    Public Sub ButtonsFollowTheActiveWorkbook()
        Dim office As Session = Session.Excel()
        Dim ribbon As Object = office.Control("ribbon", "Edit Document")
        Dim toolbar As Object = office.Control("toolbar", "Edit Document")
        Dim locked As Excel.Workbook = office.Application.Workbooks.Add()
        locked.Worksheets.ForEach(Sub(s) s.Protect())
        ' Opening a second, unprotected workbook makes it active, so the buttons should show the
        ' unlocked state.
        Dim other As Excel.Workbook = office.Application.Workbooks.Open("Budget.xlsx")
        Assert.True(ribbon.Enabled And toolbar.Enabled)
        Assert.Equal({False, ADXMsoButtonState.adxMsoButtonUp, 0, 0}, {ribbon.Pressed, toolbar.State, ribbon.Image, toolbar.Image})

        ' Closing it makes the fully protected workbook active again, so the buttons switch to
        ' down with the lock image.
        other.Close()
        Assert.Equal({True, ADXMsoButtonState.adxMsoButtonDown, 1, 1}, {ribbon.Pressed, toolbar.State, ribbon.Image, toolbar.Image})

        locked.Close()
        ' With no workbook left, both controls are disabled and the ribbon button is released.
        Assert.False(ribbon.Enabled Or toolbar.Enabled Or ribbon.Pressed)
    End Sub

End Class
