''' <summary>The rules by which working reads each kind of vCard line, seen in the saved sheet.</summary>
Public Class WorkingTests
    <Fact>
    Public Sub TelLines_GoToTheirKindAndTag()
        Using Form As Form1 = OpenForm()
            Dim Sheet = Convert(Form, String.Join(vbCrLf,
                "TEL;CELL;HOME:101", "TEL;CELL;HOME:102", "TEL;CELL;WORK:103", "TEL;WORK:104", "TEL:105",
                "TEL;VIDEO:106", "TEL;VIDEO;HOME:107", "TEL;VIDEO;WORK:108", "TEL;FAX;HOME:109", "TEL;FAX;WORK:110"),
                String.Join(vbCrLf, "TEL;VOICE:201", "TEL;HOME;VOICE:202", "TEL;CELL;VOICE:203"))
            ' TEL;CELL;HOME lines gather into Mobile Home the same way Mobile does: 101 and 102
            ' give "101 , 102 ".
            Assert.Equal("101 , 102 ", Under(Sheet, "Mobile Home"))
            Assert.Equal("103 ", Under(Sheet, "Mobile Business"))
            Assert.Equal("104 ", Under(Sheet, "Telephone Business"))
            Assert.Equal("105 ", Under(Sheet, "Telephone"))
            ' VIDEO and FAX numbers are written with no trailing space.
            Assert.Equal({"106", "107", "108"}, {Under(Sheet, "Video Call"), Under(Sheet, "Video Call Home"), Under(Sheet, "Video Call Business")})
            Assert.Equal({"109", "110"}, {Under(Sheet, "FAX Home"), Under(Sheet, "FAX Business")})
            ' Mobile stays empty, because every CELL line of the first card also has HOME or WORK.
            Assert.Equal("", Under(Sheet, "Mobile"))
            ' A VOICE tag changes nothing: in row 6, VOICE goes to Telephone, HOME;VOICE to
            ' Telephone Home and CELL;VOICE to Mobile.
            Assert.Equal({"201 ", "202 ", "203 "}, {Under(Sheet, "Telephone", 6), Under(Sheet, "Telephone Home", 6), Under(Sheet, "Mobile", 6)})
        End Using
    End Sub

    <Fact>
    Public Sub InternetLines_GoToTheirHomeAndWorkColumns()
        Using Form As Form1 = OpenForm()
            Dim Sheet = Convert(Form, String.Join(vbCrLf,
                "EMAIL;INTERNET;HOME:h@example.com", "URL;HOME:http://home.example", "URL;WORK:http://work.example",
                "X-SIP;VOIP:sip:a", "X-SIP;VOIP;HOME:sip:h", "X-SIP;VOIP;WORK:sip:w", "X-SIP;SWIS:sip:s"), "EMAIL:a@b.co")
            Assert.Equal("h@example.com", Under(Sheet, "Email Home"))
            ' The first card has only tagged URL lines, so the plain URL column stays blank.
            Assert.Equal({"", "http://home.example", "http://work.example"}, {Under(Sheet, "URL"), Under(Sheet, "URL Home"), Under(Sheet, "URL Business")})
            Assert.Equal({"sip:a", "sip:h", "sip:w"}, {Under(Sheet, "Internet Telephone"), Under(Sheet, "Internet Telephone Home"), Under(Sheet, "Internet Telephone Business")})
            ' A SWIS line goes to Share Video, not to an Internet Telephone column.
            Assert.Equal("sip:s", Under(Sheet, "Share Video"))
            ' The second card's untagged EMAIL line goes to the plain Email column.
            Assert.Equal("a@b.co", Under(Sheet, "Email", 6))
        End Using
    End Sub

    <Fact>
    Public Sub OrganizationFamilyAndAddress_AreSplitIntoTheirParts()
        Using Form As Form1 = OpenForm()
            Dim Sheet = Convert(Form, String.Join(vbCrLf,
                "ORG:;Sales", "X-SPOUSE:Jane", "X-CHILDREN:Tim", "ADR:;;2 High St;City;;999;Land", "ADR;WORK:PO;Ext"),
                String.Join(vbCrLf, "ORG:Acme", "ADR;HOME:;;3 Low St;Town;;888;Isle", "ADR;WORK;PREF:;;4 Mill Rd;Town;;777;Isle"))
            ' An ORG whose first part is empty leaves Company blank, and a one-part ORG fills only
            ' Company.
            Assert.Equal({"", "Sales"}, {Under(Sheet, "Company"), Under(Sheet, "Department")})
            Assert.Equal({"Jane", "Tim"}, {Under(Sheet, "Spouse Name"), Under(Sheet, "Children Name")})
            ' An ADR line with no tag goes to the home address.
            Assert.Equal(",,2 High St,City,,999,Land", Under(Sheet, "Home Address Complete"))
            ' A two-part ADR;WORK is padded to seven parts, so "PO;Ext" becomes "PO,Ext,,,,,".
            Assert.Equal("PO,Ext,,,,,", Under(Sheet, "Business Address Complete"))
            ' The PREF tag beside WORK still sends the address to Business Address Complete.
            Assert.Equal({"Acme", ",,3 Low St,Town,,888,Isle", ",,4 Mill Rd,Town,,777,Isle"},
                {Under(Sheet, "Company", 6), Under(Sheet, "Home Address Complete", 6), Under(Sheet, "Business Address Complete", 6)})
        End Using
    End Sub
End Class
