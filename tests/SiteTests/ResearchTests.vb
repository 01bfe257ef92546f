Imports System.Diagnostics
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Xml
Imports Xunit

''' <summary>Part 002, the research-sharing site, served as the README starts it.</summary>
Public Class ResearchTests

    ''' <summary>
    ''' Registers a fresh member on its own Browser, so the returned visitor stays signed in under
    ''' the generated name with Register's default password "Passw0rd!". Landing on
    ''' ProfilesEdit.aspx is the proof that the account was made.
    ''' </summary>
    Private Shared Function Member() As (Browser, String)
        Dim b As New Browser("SITE002")
        Dim name As String = b.Register("Register.aspx")
        Assert.EndsWith("/ProfilesEdit.aspx", b.Url.AbsolutePath)
        Return (b, name)
    End Function

    ''' <summary>Adds a research with a picture and returns its ID, read from the search on the home page.</summary>
    Private Shared Function AddResearch(ByVal b As Browser, ByVal title As String, Optional ByVal upload As String = "fu_picture") As String
        b.Open("AddResearch.aspx")
        b.PostWithPicture(upload, "tb_title", title, "tb_note", "What we found", "tb_category", "Vision",
                          "tb_university", "Tel Aviv", "tb_emailAddress", "lab@example.org", "btn_addSubmit", "Add")
        Assert.EndsWith("/AddSucceeded.aspx", b.Url.AbsolutePath)
        b.Open("Default.aspx")
        b.Post("Search", title, "btn_search", "Search")
        ' The ID comes from the result link whose text begins with the title. NewName titles keep
        ' other researches from matching, and no match gives an empty string.
        Return Regex.Match(b.Html, "ResearchListDetails\.aspx\?ID=(\d+)"">" & title).Groups(1).Value
    End Function

    <Fact>
    Public Sub AboutOpens()
        Dim b As New Browser("SITE002")
        b.Open("About.aspx")
        Assert.Equal(200, CInt(b.Status))
        Assert.Contains("researchers share their researches", b.Text)
    End Sub

    <Fact>
    Public Sub AddedResearchIsStoredWithItsPicture()
        Dim b As New Browser("SITE002")
        Dim title As String = Browser.NewName()
        Dim id As String = AddResearch(b, title)
        b.Open("AddSucceeded.aspx")
        Assert.Contains("href=""ResearchList.aspx""", b.Html)
        b.Open("ResearchListDetails.aspx?ID=" & id)
        ' Text strips tags and folds whitespace, so the fields must appear in this order with
        ' nothing else between them.
        Assert.Contains(title & " Vision Tel Aviv lab@example.org What we found", b.Text)
        ' The four-byte file that Browser uploads must come back whole from the image path the
        ' page shows.
        Assert.Equal(4, b.Bytes(Regex.Match(b.Html, "src=""(Images/[^""]+\.jpg)""").Groups(1).Value).Length)
        ' Passing Nothing as the upload field adds a research with no picture, and its page must
        ' then show no image.
        b.Open("ResearchListDetails.aspx?ID=" & AddResearch(b, Browser.NewName(), Nothing))
        Assert.DoesNotContain("src=""Images/", b.Html)
    End Sub

    <Fact>
    Public Sub LogInRefusesAWrongPasswordAndTakesTheRightOne()
        Dim name As String = Member().Item2
        ' A second Browser has its own cookies, so this login does not ride on the session that
        ' registration opened.
        Dim b As New Browser("SITE002")
        b.Open("Login.aspx?ReturnUrl=%2fProfilesViewAll.aspx")
        ' The login page passes its ReturnUrl on to its register link, and after a right password
        ' the site goes to that URL.
        Assert.Contains("Register.aspx?ReturnUrl=%2fProfilesViewAll.aspx", b.Html)
        Assert.False(b.LogIn(name, "Wrong0ne!"))
        Assert.True(b.LogIn(name, "Passw0rd!"))
        Assert.EndsWith("/ProfilesViewAll.aspx", b.Url.AbsolutePath)
    End Sub

    <Fact>
    Public Sub ChangedPasswordReplacesTheOldOne()
        Dim m = Member()
        m.Item1.ChangePassword("ChangePassword.aspx", "Passw0rd!", "N3w-pass!")
        Assert.EndsWith("/ChangePasswordSuccess.aspx", m.Item1.Url.AbsolutePath)
        ' The new password is tried from a fresh visitor, so the check goes through the login page
        ' rather than the changed session.
        Dim b As New Browser("SITE002")
        b.Open("Login.aspx")
        Assert.False(b.LogIn(m.Item2, "Passw0rd!"))
        Assert.True(b.LogIn(m.Item2, "N3w-pass!"))
    End Sub

    <Fact>
    Public Sub RegistrationWithoutEmailCreatesNobody()
        Dim b As New Browser("SITE002")
        b.Open("Register.aspx")
        Dim name As String = Browser.NewName()
        ' Email is posted empty. The site stays on Register.aspx, and the failing login and the
        ' absent name together show that no account was stored.
        b.Post("UserName", name, "Password", "Passw0rd!", "ConfirmPassword", "Passw0rd!", "Email", "", "StepNextButtonButton", "Create User")
        Assert.EndsWith("/Register.aspx", b.Url.AbsolutePath)
        b.Open("Login.aspx")
        Assert.False(b.LogIn(name, "Passw0rd!"))
        b.Open("ProfilesViewAll.aspx")
        Assert.DoesNotContain(name, b.Html)
    End Sub

    <Fact>
    Public Sub EditedProfileShowsWithItsPictureAndAmongAllMembers()
        Dim m = Member()
        Dim b As Browser = m.Item1
        ' Member leaves the browser on ProfilesEdit.aspx, so this posts that page's form.
        b.PostWithPicture("fu_userProfilePicture", "tb_userFirstName", "Ada", "tb_userLastName", "Lovelace", "tb_userDescription", "Counts", "btn_userProfileSubmit", "Save")
        Assert.EndsWith("/Profiles.aspx", b.Url.AbsolutePath)
        Assert.Contains(m.Item2 & " Ada Lovelace Counts", b.Text)
        Assert.Equal(4, b.Bytes(Regex.Match(b.Html, "src=""(Images/[^""]+\.jpg)""").Groups(1).Value).Length)
        ' The owner's edit button leads back to ProfilesEdit.aspx, while a second member viewing
        ' the same profile sees no such button.
        Assert.Matches("name=""btn_userProfileEdit""[^>]*ProfilesEdit\.aspx", b.Html)
        b.Open("ProfilesEdit.aspx")
        Assert.Contains("value=""Lovelace""", b.Html)
        Dim second = Member()
        second.Item1.Open("Profiles.aspx?UserName=" & m.Item2)
        Assert.DoesNotContain("btn_userProfileEdit", second.Item1.Html)
        b.Open("ProfilesViewAll.aspx")
        Assert.Contains(m.Item2 & " Ada Lovelace", b.Text)
        Assert.Contains("Profiles.aspx?UserName=" & second.Item2, b.Html)
    End Sub

    <Fact>
    Public Sub SearchNarrowsTheListToMatchingTitles()
        Dim b As New Browser("SITE002")
        Dim title As String = Browser.NewName()
        Dim other As String = Browser.NewName()
        ' The first title gets a suffix, so a search for the bare title must still find it, while
        ' the other unique name must not appear.
        Dim id As String = AddResearch(b, title & " one")
        AddResearch(b, other)
        b.Open("ResearchListDetails.aspx?ID=" & id)
        b.Post("tb_commentTitle", "Nice", "tb_commentPlaintext", "Well done", "btn_submitComment", "Comment")
        b.Open("Default.aspx")
        b.Post("Search", title, "btn_search", "Search")
        Assert.DoesNotContain(other, b.Text)
        ' The number after the title is expected to be 1 after one opening of the details page and
        ' one comment.
        Assert.Contains(title & " one 1", b.Text)
    End Sub

    <Fact>
    Public Sub OnlyActiveUsersAskQuestions()
        Dim m = Member()
        m.Item1.Open("Default.aspx")
        Assert.DoesNotContain("tb_question", m.Item1.Html)
        Dim site As String = Environment.GetEnvironmentVariable("SITE002_DIR")
        ' Puts the member into the ActiveUsers role by writing straight into the site's SQLite
        ' database with the sqlite3 tool, found through SITE002_DIR. NewName yields only letters
        ' and digits, so the name needs no quoting inside the SQL.
        Process.Start("sqlite3", {Path.Combine(site, "App_Data", "aspnetdb.sqlite"),
            "INSERT INTO UsersInRoles VALUES ('" & m.Item2 & "', 'ActiveUsers', '/')"}).WaitForExit()
        m.Item1.Open("Default.aspx")
        m.Item1.Post("tb_question", "Why " & m.Item2, "tb_questionDetail", "Details", "btn_ask", "Ask")
        Assert.EndsWith("/AddSucceeded.aspx", m.Item1.Url.AbsolutePath)
    End Sub

    <Fact>
    Public Sub EachVisitToTheDetailsRaisesTheRating()
        Dim b As New Browser("SITE002")
        Dim title As String = Browser.NewName()
        Dim id As String = AddResearch(b, title)
        For visit As Integer = 1 To 3
            b.Open("ResearchListDetails.aspx?ID=" & id)
        Next
        b.Open("ResearchList.aspx")
        ' The list shows the rating as a run of carets, three of them after three visits.
        Assert.Contains(title & " Vision Tel Aviv ^^^ ", b.Text)
        b.Open("ResearchRating.aspx")
        Assert.Contains(title & " 3 ", b.Text)
        ' Every number cell of the rating table must already be in descending order, with ties
        ' allowed: 5, 3, 3, 1 passes, while 3, 5 fails.
        Dim ratings = Regex.Matches(b.Html, "<td>(\d+)</td>").Select(Function(r) CInt(r.Groups(1).Value)).ToList()
        Assert.Equal(ratings.OrderByDescending(Function(r) r), ratings)
    End Sub

    <Fact>
    Public Sub CommentShowsAndTheVisitIsRecorded()
        Dim b As New Browser("SITE002")
        Dim title As String = Browser.NewName()
        Dim id As String = AddResearch(b, title)
        b.Open("ResearchListDetails.aspx?ID=" & id)
        b.Post("tb_commentTitle", "Method", "tb_commentPlaintext", "Clear and sound", "btn_submitComment", "Comment")
        Assert.Contains("Method Clear and sound", b.Text)
        b.Open("ResearchRating.aspx")
        ' Only 1 is expected even though the page was opened and then posted back, so the comment
        ' postback does not count as a second visit.
        Assert.Contains(title & " 1 ", b.Text)
        b.Open("ResearchListDetails.aspx")
        ' Without an ID, the details page sends the visitor on to the research list.
        Assert.EndsWith("/ResearchList.aspx", b.Url.AbsolutePath)
    End Sub

    <Fact>
    Public Sub ResearchIsTaggedWithCheckedAndNewTags()
        Dim b As New Browser("SITE002")
        Dim first As String = AddResearch(b, Browser.NewName())
        Dim title As String = Browser.NewName()
        Dim id As String = AddResearch(b, title)
        Dim ml As String = Browser.NewName()
        b.Open("ResearchListDetails.aspx?ID=" & first)
        ' Typing a comma-separated list tags the first research and creates the new tag ml, which
        ' other researches then offer as a checkbox.
        b.Post("tb_addNewTag", ml & ",vision", "btn_tagResearch", "Tag")
        b.Open("ResearchListDetails.aspx?ID=" & id)
        ' CheckBox finds the box by its label and returns its field ID and value, which Post
        ' resolves through FieldName like any other control ID.
        Dim box = b.CheckBox(ml)
        b.Post(box.Item1, box.Item2, "btn_addTag", "Tag")
        b.Open("ResearchesWithTags.aspx")
        Assert.Contains(title & " " & ml & " ", b.Text)
        b.Open("ResearchListDetails.aspx?ID=" & id)
        box = b.CheckBox(ml)
        ' A checked tag and a typed new tag in one post are both applied, and the tag listing
        ' joins them with a comma.
        b.Post(box.Item1, box.Item2, "tb_addNewTag", "deep", "btn_tagResearch", "Tag")
        b.Open("ResearchesWithTags.aspx")
        Assert.Contains(title & " " & ml & ",deep ", b.Text)
    End Sub

    <Fact>
    Public Sub FeedListsTheNewestResearches()
        Dim b As New Browser("SITE002")
        Dim title As String = Browser.NewName()
        AddResearch(b, Browser.NewName())
        AddResearch(b, title)
        b.Open("RSS.aspx")
        Dim feed As New XmlDocument()
        feed.LoadXml(b.Html)
        Dim items As XmlNodeList = feed.SelectNodes("/rss/channel/item")
        ' At most ten items are expected, and the research added last must come first.
        Assert.InRange(items.Count, 1, 10)
        Assert.Equal(title, items(0)("title").InnerText)
        Assert.Equal("Vision", items(0)("category").InnerText)
        Assert.Equal(items.Count, items.Cast(Of XmlNode)().Select(Function(i) i("guid").InnerText).Distinct().Count())
    End Sub
End Class
