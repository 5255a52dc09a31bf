Imports System.IO
Imports System.Net
Imports System.Net.Http
Imports System.Text.RegularExpressions
Imports Xunit

' Drives the page as a browser does, against the site that ./site.sh test starts.
Public Class FloorMasterTests
    ''' <summary>
    ''' Fixed address of the running site, so every test fails with a connection error if it isn't
    ''' started.
    ''' </summary>
    Private Const PageUrl As String = "http://127.0.0.1:8080/HK/FloorMaster.aspx"
    Private Shared ReadOnly Client As New HttpClient()
    ''' <summary>
    ''' Four levels up from the test output folder, then into src/App_Data, the folder AddToLogFile
    ''' writes to when the site runs from src.
    ''' </summary>
    Private Shared ReadOnly LogFile As String = Path.Combine(AppContext.BaseDirectory, "..", "..", "..", "..", "src", "App_Data", "ErrorLog.txt")

    Private Shared Function UniqueName(ByVal prefix As String) As String
        ' Appends ten characters of a new Guid so names don't collide with floors left in the
        ' table by earlier runs.
        Return prefix & " " & Guid.NewGuid().ToString("N").Substring(0, 10)
    End Function

    Private Shared Function OpenPage() As String
        ' A fresh GET gives new view state, so each helper that calls this starts from the page as
        ' first shown; .Result blocks until it arrives.
        Return Client.GetStringAsync(PageUrl).Result
    End Function

    ' The hidden and text inputs of the last response, as a browser posts them, with the given fields on top.
    Private Shared Function Form(ByVal html As String, ByVal fields As String()) As FormUrlEncodedContent
        Dim values As New Dictionary(Of String, String)
        ' Only tags with a name and a type of hidden or text are carried over, which brings back
        ' view state and event validation but leaves out buttons and image inputs, as a browser
        ' does for ones not clicked.
        For Each input As Match In Regex.Matches(html, "<input [^>]*>")
            Dim name As Match = Regex.Match(input.Value, " name=""([^""]+)""")
            If name.Success AndAlso Regex.IsMatch(input.Value, " type=""(hidden|text)""") Then
                ' A missing value attribute gives an empty string, and HtmlDecode undoes entity
                ' encoding such as an apostrophe written as a character reference.
                values(name.Groups(1).Value) = WebUtility.HtmlDecode(Regex.Match(input.Value, " value=""([^""]*)""").Groups(1).Value)
            End If
        Next
        ' fields holds name and value pairs that override what was scraped; an odd count indexes
        ' past the end.
        For i As Integer = 0 To fields.Length - 1 Step 2
            values(fields(i)) = fields(i + 1)
        Next
        Return New FormUrlEncodedContent(values)
    End Function

    Private Shared Function Post(ByVal html As String, ByVal ParamArray fields As String()) As String
        Dim answer As HttpResponseMessage = Client.PostAsync(PageUrl, Form(html, fields)).Result
        Dim text As String = answer.Content.ReadAsStringAsync().Result
        ' A non-success status fails the test with the response body as the message.
        Assert.True(answer.IsSuccessStatusCode, text)
        Return text
    End Function

    Private Shared Function Save(ByVal name As String) As String
        ' __EVENTTARGET names the control whose server event should run, as a __doPostBack call
        ' would post it.
        Return Post(OpenPage(), "__EVENTTARGET", "btnSave", "txtFloorName", name)
    End Function

    Private Shared Function Search(ByVal part As String) As String
        Return Post(OpenPage(), "__EVENTTARGET", "btnSearch", "txtFloorName", part)
    End Function

    ' The floor names that the grid lists.
    Private Shared Function Floors(ByVal html As String) As List(Of String)
        ' Takes each grid row's name label's trimmed inner text, in the order the rows appear.
        Return Regex.Matches(html, "<label id=""grdFloor_\w+_lblFlorName_\d+""[^>]*>\s*(.*?)\s*</label>").Select(Function(m) WebUtility.HtmlDecode(m.Groups(1).Value)).ToList()
    End Function

    Private Shared Function ClickImage(ByVal html As String, ByVal button As String, ByVal ParamArray fields As String()) As String
        ' An image input posts name.x and name.y click coordinates, which is how the page learns
        ' that button was clicked.
        Return Post(html, fields.Concat({button & ".x", "5", button & ".y", "5"}).ToArray())
    End Function

    <Fact>
    Public Sub Open_ListsFloorsNumberedWithAnEditButtonEach()
        ' Saves one floor first so the grid is never empty, even on a new database.
        Save(UniqueName("open"))
        Dim html As String = OpenPage()
        Dim names As List(Of String) = Floors(html)
        ' The upper bound of 10 matches the page size that Page_ShowsTheFloorsAfterTheFirstTen
        ' relies on.
        Assert.InRange(names.Count, 1, 10)
        ' The first row's serial cell shows 1.
        Assert.Matches("<td align=""left"" style=""width:10%;"">\s*1\s", html)
        ' Exactly one edit button per listed floor.
        Assert.Equal(names.Count, Regex.Matches(html, "name=""grdFloor\$ctl\d+\$editButton""").Count)
    End Sub

    <Fact>
    Public Sub Page_ShowsTheFloorsAfterTheFirstTen()
        Dim prefix As String = UniqueName("page")
        ' Eleven floors under one prefix, one more than a page holds.
        For i As Integer = 1 To 11
            Save(prefix & " " & i.ToString("00"))
        Next
        Dim first As String = Search(prefix)
        ' Raises the grid's page event for page 2 from the search response's view state, relying
        ' on the search filter still applying there.
        Dim second As String = Post(first, "__EVENTTARGET", "grdFloor", "__EVENTARGUMENT", "Page$2")
        ' Names come back upper-cased in saving order: suffixes 01 to 10 on page 1 and 11 alone on
        ' page 2.
        Assert.Equal(Enumerable.Range(1, 10).Select(Function(i) prefix.ToUpper() & " " & i.ToString("00")), Floors(first))
        Assert.Equal({prefix.ToUpper() & " 11"}, Floors(second))
    End Sub

    <Fact>
    Public Sub Search_ListsOnlyMatchingFloors_EvenWithAnApostrophe()
        ' The apostrophe checks that a quote survives both saving and searching.
        Dim name As String = UniqueName("o'neil")
        Save(name)
        Save(UniqueName("other"))
        ' Dropping the first letter shows that the search matches text inside a name, not only at
        ' its start.
        Assert.Equal({name.ToUpper()}, Floors(Search(name.Substring(1))))
    End Sub

    <Fact>
    Public Sub Add_SavesTheNameUpperCasedAndShowsSuccess_InAnAsynchronousPostback()
        Dim name As String = UniqueName("add")
        Dim request As New HttpRequestMessage(HttpMethod.Post, PageUrl)
        ' This header, with __ASYNCPOST and the ScriptManager2 field naming the panel and button,
        ' makes a partial postback answered with a pipe-delimited delta instead of a full page.
        request.Headers.Add("X-MicrosoftAjax", "Delta=true")
        request.Content = Form(OpenPage(), {"ScriptManager2", "UpdatePanel1|btnSave", "__EVENTTARGET", "btnSave", "__ASYNCPOST", "true", "txtFloorName", name})
        Dim delta As String = Client.SendAsync(request).Result.Content.ReadAsStringAsync().Result
        ' ShowSuccess(); arrives as a script block whose content has no script tags.
        Assert.Matches("\|scriptBlock\|ScriptContentNoTags\|ShowSuccess\(\);\|", delta)
        Assert.Equal({name.ToUpper()}, Floors(Search(name)))
    End Sub

    <Fact>
    Public Sub Add_WithAnEmptyName_WarnsInsteadOfSaving()
        ' A name of only spaces counts as empty, so the page warns rather than saving it.
        Dim html As String = Save("   ")
        Assert.Contains("ShowError('Warning','Must Enter Floor Name.....');", html)
        Assert.DoesNotContain("ShowSuccess();", html)
    End Sub

    <Fact>
    Public Sub Add_WithANameTooLongForTheTable_FailsAndLogsTheError()
        ' Forty more characters push the name past the column's width, so the INSERT fails.
        Dim name As String = UniqueName("long") & New String("x"c, 40)
        ' Remembers the log's length so only text written by this save is checked below.
        Dim logged As Integer = If(File.Exists(LogFile), File.ReadAllText(LogFile).Length, 0)
        Dim html As String = Save(name)
        Assert.Contains("ShowError('Error','Failed to Save Floor.');", html)
        Assert.Empty(Floors(Search(name)))
        ' The entry names the click handler and carries the database's own message.
        Assert.Matches("Method : btnSave_ServerClick , Exception: Data too long", File.ReadAllText(LogFile).Substring(logged))
    End Sub

    ' Searches for a new floor and opens its edit box, the first row's.
    Private Shared Function EditNewFloor(ByVal name As String) As String
        Save(name)
        ' ctl02 is the first data row's naming container, and the search leaves the new floor as
        ' the only row.
        Return ClickImage(Search(name), "grdFloor$ctl02$editButton")
    End Function

    <Fact>
    Public Sub Edit_OpensTheBoxAndUpdateSavesTheNewName()
        Dim name As String = UniqueName("edit")
        Dim html As String = EditNewFloor(name)
        ' The row's edit box holds the stored, upper-cased name.
        Assert.Matches("name=""grdFloor\$ctl02\$txtFloorName""[^>]* value=""" & name.ToUpper() & """", html)
        Dim renamed As String = UniqueName("o'neil wing")
        ' Posts from the edit response so the row is still in edit mode, with the new name typed
        ' into the row's text box.
        html = ClickImage(html, "grdFloor$ctl02$BtnUpdate", "grdFloor$ctl02$txtFloorName", renamed)
        Assert.Contains("ShowError('Info','Data Saved Successfully ')", html)
        Assert.Equal({renamed.ToUpper()}, Floors(Search(renamed)))
        ' The old name is gone, so the row was renamed rather than a second one added.
        Assert.Empty(Floors(Search(name)))
    End Sub

    <Fact>
    Public Sub Update_WithAnEmptyName_WarnsAndChangesNothing()
        Dim name As String = UniqueName("keep")
        ' A single space in the row's edit box.
        Dim html As String = ClickImage(EditNewFloor(name), "grdFloor$ctl02$BtnUpdate", "grdFloor$ctl02$txtFloorName", " ")
        Assert.Contains("ShowError('Error','Must Enter Vaild Floor Name ');", html)
        Assert.Equal({name.ToUpper()}, Floors(Search(name)))
    End Sub

    <Fact>
    Public Sub CancelEdit_ShowsTheNameAgainUnsaved()
        Dim name As String = UniqueName("cancel")
        ' Text typed into the box before Cancel is discarded.
        Dim html As String = ClickImage(EditNewFloor(name), "grdFloor$ctl02$BtnCancel", "grdFloor$ctl02$txtFloorName", "changed")
        Assert.Equal({name.ToUpper()}, Floors(html))
        ' The row's edit box is gone, so the grid has left edit mode.
        Assert.DoesNotContain("grdFloor$ctl02$txtFloorName", html)
    End Sub

    <Fact>
    Public Sub Clear_EmptiesTheNameBox()
        Dim html As String = Post(OpenPage(), "__EVENTTARGET", "btnCancel", "txtFloorName", "typed")
        ' The name box renders with an empty value attribute.
        Assert.Matches("id=""txtFloorName""[^>]* value=""""", html)
    End Sub
End Class
