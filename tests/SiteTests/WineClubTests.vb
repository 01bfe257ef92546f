Imports System.Text.RegularExpressions
Imports System.Xml
Imports Xunit

''' <summary>Part 001, the wine club, served as the README starts it.</summary>
Public Class WineClubTests
    Private Const Register As String = "Account/Register.aspx"

    ''' <summary>
    ''' The password can be chosen here. A successful registration lands on EditProfile.aspx, which
    ''' is checked before the signed-in visitor and its name are returned.
    ''' </summary>
    Private Function Member(Optional ByVal password As String = "Passw0rd!") As (Browser, String)
        Dim b As New Browser("SITE001")
        Dim name As String = b.Register(Register, password)
        Assert.EndsWith("/Account/EditProfile.aspx", b.Url.AbsolutePath)
        Return (b, name)
    End Function

    Private Shared Sub ForumPost(ByVal b As Browser, ByVal name As String, ByVal brand As String, ByVal text As String)
        b.Open("Forum.aspx")
        ' Flup is the upload field. Browser resolves each short ID to its full form name by its
        ' "$" suffix, so the master page's prefixes need not be spelled out.
        b.PostWithPicture("Flup", "Tb_name", name, "Tb_bn", brand, "Tb_d", text, "Button1", "Post")
    End Sub

    <Fact>
    Public Sub HomeOpensThroughTheMasterPage()
        Dim b As New Browser("SITE001")
        b.Open("Default.aspx")
        ' The content button's name carries the master page's prefixes, which shows that the page
        ' was rendered through it.
        Assert.Contains("ctl00$ContentPlaceHolder1$Button1", b.Html)
        Assert.Contains("Log in", b.Text)
        Assert.Equal(200, CInt(b.Status))
    End Sub

    <Fact>
    Public Sub ForumPostShowsWithItsPicture()
        Dim b As New Browser("SITE001")
        Dim name As String = Browser.NewName()
        ForumPost(b, name, "Merlot", "Soft and round")
        Assert.EndsWith("/Forum.aspx", b.Url.AbsolutePath)
        ' Takes the one table row holding the name: the part before the name may not cross a
        ' closing </tr>, so the match starts at that row's own <tr>.
        Dim row As String = Regex.Match(b.Html, "<tr>((?!</tr>).)*" & name & ".*?</tr>", RegexOptions.Singleline).Value
        Assert.Contains("Soft and round", row)
        Dim picture As String = Regex.Match(row, "src=""(pictures/uploads/[^""]+\.jpg)""").Groups(1).Value
        ' The picture must come back byte for byte as Browser uploaded it.
        Assert.Equal(New Byte() {&HFF, &HD8, &HFF, &HD9}, b.Bytes(picture))
        b.Post("Btn_Statistics", "Statistics")
        Assert.EndsWith("/WineStatictics.aspx", b.Url.AbsolutePath)
    End Sub

    <Fact>
    Public Sub NewMemberGetsAProfileAndHomeLeadsToIt()
        Dim m = Member()
        Dim b As Browser = m.Item1
        b.Open("Default.aspx")
        b.Post("Button1", "My profile")
        Assert.EndsWith("/Account/Profile.aspx", b.Url.AbsolutePath)
        Assert.Contains("Name " & m.Item2, b.Text)
        Dim other As New Browser("SITE001")
        ' An anonymous visitor viewing the member's profile must not be offered its edit button.
        other.Open("Account/Profile.aspx?Name=" & m.Item2)
        Assert.DoesNotContain("Edit profile", other.Html)
    End Sub

    <Fact>
    Public Sub LogInRefusesAWrongPasswordAndTakesTheRightOne()
        Dim name As String = Member().Item2
        Dim b As New Browser("SITE001")
        b.Open("Account/Login.aspx?ReturnUrl=%2fForum.aspx")
        Assert.Contains("Register.aspx?ReturnUrl=%2fForum.aspx", b.Html)
        Assert.False(b.LogIn(name, "Wrong0ne!"))
        Assert.True(b.LogIn(name, "Passw0rd!"))
        Assert.EndsWith("/Forum.aspx", b.Url.AbsolutePath)
        ' After a right login the site follows ReturnUrl to the forum and greets the member by
        ' name.
        Assert.Contains("Welcome " & name, b.Text)
    End Sub

    <Fact>
    Public Sub ChangedPasswordReplacesTheOldOne()
        Dim m = Member()
        m.Item1.ChangePassword("Account/ChangePassword.aspx", "Passw0rd!", "N3w-pass!")
        Assert.EndsWith("/Account/ChangePasswordSuccess.aspx", m.Item1.Url.AbsolutePath)
        Dim b As New Browser("SITE001")
        b.Open("Account/Login.aspx")
        Assert.False(b.LogIn(m.Item2, "Passw0rd!"))
        Assert.True(b.LogIn(m.Item2, "N3w-pass!"))
        Assert.Contains("Welcome " & m.Item2, b.Text)
    End Sub

    <Fact>
    Public Sub RegistrationWithoutPasswordCreatesNobody()
        Dim b As New Browser("SITE001")
        ' Register posts the empty password into both password fields. The site stays on
        ' Register.aspx, and the name that Register still returns is then shown to have no account
        ' and no profile.
        Dim name As String = b.Register(Register, "")
        Assert.EndsWith("/Account/Register.aspx", b.Url.AbsolutePath)
        b.Open("Account/Login.aspx")
        Assert.False(b.LogIn(name, "Passw0rd!"))
        b.Open("Account/Profile.aspx?Name=" & name)
        Assert.DoesNotContain(name, b.Text)
    End Sub

    <Fact>
    Public Sub EditedProfileShowsWithItsPicture()
        Dim m = Member()
        Dim b As Browser = m.Item1
        ' Member left the browser on EditProfile.aspx, so this posts its form.
        b.PostWithPicture("upload_pic", "tb_email", "wine@example.org", "tb_Description", "Likes dry reds", "Button1", "Save")
        Assert.EndsWith("/Account/Profile.aspx", b.Url.AbsolutePath)
        Assert.Contains("E-mail wine@example.org Description Likes dry reds", b.Text)
        ' The image path is relative to the Account folder, where Profile.aspx lives, so it is
        ' fetched with that prefix.
        Assert.Equal(4, b.Bytes("Account/" & Regex.Match(b.Html, "src=""(pictures/[^""]+\.jpg)""").Groups(1).Value).Length)
        b.Post("Button1", "Edit profile")
        Assert.EndsWith("/Account/EditProfile.aspx", b.Url.AbsolutePath)
        Assert.Contains("value=""wine@example.org""", b.Html)
        Assert.Contains("Likes dry reds</textarea>", b.Html)
    End Sub

    <Fact>
    Public Sub WineListLeadsToEachWinesPage()
        Dim b As New Browser("SITE001")
        b.Open("BookLst.aspx")
        Assert.Contains("<a href=""descriptin.aspx?ID=1"">Hill Red</a>", b.Html)
        b.Open("descriptin.aspx?ID=1")
        Assert.Contains("Stone Hill Israel 2019", b.Text)
        b.Open("winelistinfo.aspx")
        Assert.Equal(200, CInt(b.Status))
    End Sub

    Private Shared Function Views(ByVal b As Browser) As Integer
        ' CInt of the empty group throws when the page shows no "Views:" count, which fails the
        ' test.
        Return CInt(Regex.Match(b.Text, "Views: (\d+)").Groups(1).Value)
    End Function

    <Fact>
    Public Sub EachRequestOfAWinePageCountsAView()
        Dim b As New Browser("SITE001")
        b.Open("descriptin.aspx?ID=2")
        Dim first As Integer = Views(b)
        b.Open("descriptin.aspx?ID=2")
        ' Both requests are plain GETs from the same visitor, and each must add exactly one view.
        Assert.Equal(first + 1, Views(b))
    End Sub

    <Fact>
    Public Sub RatingsAverageToOneDecimalAndAMemberRatesOnce()
        Dim b As New Browser("SITE001")
        b.Open("descriptin.aspx?ID=3")
        ' Wine 3 must have no ratings yet when this runs.
        Assert.Contains("Rating: 0", b.Text)
        ' Three new members rate: the first posts 1 and then 4, and the others post 5 each.
        ' Expecting 4.7 means each member's last rating replaces the earlier one: (4 + 5 + 5) / 3
        ' = 4.67, which rounds to 4.7. Keeping the 1 would give 3.7, and counting all four ratings
        ' would give 3.75.
        For Each stars In {({"1", "4"}), ({"5"}), ({"5"})}
            b = Member().Item1
            For Each star As String In stars
                b.Open("descriptin.aspx?ID=3")
                ' The Rating control posts its star number under its own name, as the stub's
                ' buttons do, so the star is given as the field value.
                b.Post("Rating1", star)
            Next
        Next
        Assert.Contains("Rating: 4.7", b.Text)
    End Sub

    <Fact>
    Public Sub TypedAndCheckedTagsAreListed()
        Dim b As New Browser("SITE001")
        Dim oak As String = Browser.NewName()
        b.Open("descriptin.aspx?ID=1")
        ' A typed tag on wine 1 makes the unique tag oak appear as a checkbox on wine 2.
        b.Post("txtTag", oak, "Button2", "Tag")
        b.Open("descriptin.aspx?ID=2")
        Dim box = b.CheckBox(oak)
        ' Typed tags and a checked box go in one post, and all three tags must then be listed.
        b.Post("txtTag", "red,dry", box.Item1, box.Item2, "Button2", "Tag")
        For Each tag As String In {"red", "dry", oak}
            Assert.Contains("<li>" & tag & "</li>", b.Html)
        Next
    End Sub

    <Fact>
    Public Sub CommentShowsOnTheWinePage()
        Dim b As New Browser("SITE001")
        Dim subject As String = Browser.NewName()
        b.Open("descriptin.aspx?ID=1")
        b.Post("f1", "Dana", "f2", subject, "f3", "Lovely finish", "Button1", "Add comment")
        Assert.Contains("Dana " & subject & " Lovely finish", b.Text)
    End Sub

    <Fact>
    Public Sub StatisticsCountPostsForEachBrandAndViews()
        Dim b As New Browser("SITE001")
        Dim brand As String = Browser.NewName()
        ' Brand A is posted twice and brand B once, so the statistics must show counts 2 and 1.
        For Each suffix As String In {"A", "A", "B"}
            ForumPost(b, "Eli", brand & suffix, "Tasting notes")
        Next
        b.Open("descriptin.aspx?ID=1")
        ' The view count is read after this visit, and opening the statistics page must not change
        ' it.
        Dim seen As Integer = Views(b)
        b.Open("WineStatictics.aspx")
        Assert.Contains(brand & "A 2 ", b.Text)
        Assert.Contains(brand & "B 1 ", b.Text)
        Assert.Contains("Hill Red " & seen & " ", b.Text)
    End Sub

    <Fact>
    Public Sub FeedListsNewestPostFirstEscaped()
        Dim b As New Browser("SITE001")
        Dim brand As String = Browser.NewName()
        ' The text holds XML-special characters. A raw & or < in the feed would make LoadXml
        ' throw, and the description must come back unchanged.
        ForumPost(b, "Noa", brand, "Tom & Jerry < 5 ""quoted"" 'too'")
        b.Open("Rss.aspx")
        Dim feed As New XmlDocument()
        feed.LoadXml(b.Html)
        ' The first item must be the post just made, so the feed lists the newest post first.
        Dim item As XmlNode = feed.SelectSingleNode("/rss/channel/item")
        Assert.Equal(brand, item("title").InnerText)
        Assert.Equal("Tom & Jerry < 5 ""quoted"" 'too'", item("description").InnerText)
    End Sub
End Class
