''' <summary>One test for each job that Form1 offers, driven through its controls.</summary>
Public Class JobTests
    <Fact>
    Public Sub Start_ChecksEveryDetailBox()
        Using Form As Form1 = OpenForm()
            ' Checks the title, then the two tabs in this order; DetailBoxes leaves Select All
            ' out, so only the detail boxes must all start checked.
            Assert.Equal("Free VCF to Excel xlsx Converter Version 2.1", Form.Text)
            Assert.Equal({"Select VCF Files", "Select Details"}, Form.TabControl1.TabPages.Cast(Of TabPage)().Select(Function(Page) Page.Text))
            Assert.All(DetailBoxes(Form), Sub(Box) Assert.True(Box.Checked, Box.Name))
        End Using
    End Sub

    <Fact>
    Public Sub SelectVcfFiles_TakesSeveralAndCancelClearsTheChoice()
        Using Form As Form1 = OpenForm()
            Dim Cards As String() = WriteCards("N:A", "N:B")
            ' Choose types both paths, each quoted and joined with a space, into the one file name
            ' box, which is how the dialog takes several files at once; FileNames must come back
            ' in the same order.
            Click(Form.Button1, Choose(Cards))
            Assert.Equal(Cards, Form.OpenFileDialog1.FileNames)

            ' Cancelling a later open dialog must drop the earlier pair, so the next Create Excel
            ' File click, given no answers, finds no files and shows only this one message.
            Click(Form.Button1, CancelDialog)
            Click(Form.Button2)
            Assert.Equal({"Please Select the Files first"}, Messages)
            ' Both buttons must be usable again after the refused run.
            Assert.True(Form.Button1.Enabled AndAlso Form.Button2.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub CreateExcelFile_WritesTheHeadersAndOneRowPerCard()
        Using Form As Form1 = OpenForm()
            ' The first card fills most columns and the second those the first leaves empty, so
            ' row 5 and row 6 each test their own set; Convert saves out.xlsx beside the cards and
            ' reopens its first sheet.
            Dim Sheet = Convert(Form,
                "N:Doe;John;Q;Mr.;Jr." & vbCrLf & "ORG:Acme;Sales" & vbCrLf & "TITLE:Engineer" & vbCrLf &
                "TEL;CELL:111" & vbCrLf & "TEL;CELL:222" & vbCrLf & "TEL;HOME:333" & vbCrLf &
                "EMAIL;INTERNET:john@example.com" & vbCrLf & "URL:http://example.com" & vbCrLf &
                "ADR;WORK:;;1 Main St;Town;;12345;Country" & vbCrLf & "BDAY:19840215" & vbCrLf &
                "X-ANNIVERSARY:20050612" & vbCrLf & "X-NICKNAME:Johnny" & vbCrLf & "NOTE:Met at work",
                "TEL;FAX:444" & vbCrLf & "TEL;PAGER:555" & vbCrLf & "TEL;CAR:666" & vbCrLf &
                "EMAIL;INTERNET;WORK:jane@example.com" & vbCrLf & "X-ASSISTANT:Ann" & vbCrLf & "X-ASSISTANT-TEL:777")
            Assert.Equal({"Excel file created"}, Messages)
            ' Row 1 and row 2 carry different titles, and Under looks only in row 2, so these
            ' three titles are checked by position.
            Assert.Equal("Name", Sheet.Cell(1, 1).GetString())
            Assert.Equal("Telephone", Sheet.Cell(1, 14).GetString())
            Assert.Equal("Note", Sheet.Cell(2, 42).GetString())
            ' The five N parts land in columns 1 to 5 of row 5, the first data row, in the order
            ' the card gives them.
            Assert.Equal({"Doe", "John", "Q", "Mr.", "Jr."}, Enumerable.Range(1, 5).Select(Function(Column) Sheet.Cell(5, Column).GetString()))
            Assert.Equal("Acme", Under(Sheet, "Company"))
            Assert.Equal("Sales", Under(Sheet, "Department"))
            Assert.Equal("Engineer", Under(Sheet, "Job Title"))
            ' Two CELL lines are joined as each number plus a space, with a comma between: 111 and
            ' 222 give "111 , 222 ".
            Assert.Equal("111 , 222 ", Under(Sheet, "Mobile"))
            Assert.Equal("333 ", Under(Sheet, "Telephone Home"))
            Assert.Equal("john@example.com", Under(Sheet, "Email"))
            Assert.Equal("http://example.com", Under(Sheet, "URL"))
            ' ADR keeps its empty places: the seven semicolon-separated parts are joined with
            ' commas, so ";;1 Main St;..." becomes ",,1 Main St,...".
            Assert.Equal(",,1 Main St,Town,,12345,Country", Under(Sheet, "Business Address Complete"))
            ' BDAY 19840215 is read as year 1984, month 02, day 15 and written day first as
            ' 15/02/1984; X-ANNIVERSARY is read the same way.
            Assert.Equal("15/02/1984", Under(Sheet, "Birthday"))
            Assert.Equal("12/06/2005", Under(Sheet, "Anniversary"))
            Assert.Equal("Johnny", Under(Sheet, "Nickname"))
            Assert.Equal("Met at work", Under(Sheet, "Note"))
            ' Row 6 holds the second card; unlike the CELL and HOME numbers, FAX, PAGER and CAR
            ' numbers carry no trailing space.
            Assert.Equal("444", Under(Sheet, "FAX", 6))
            Assert.Equal("555", Under(Sheet, "Pager", 6))
            Assert.Equal("666", Under(Sheet, "Car Phone", 6))
            Assert.Equal("jane@example.com", Under(Sheet, "Email Business", 6))
            Assert.Equal("Ann", Under(Sheet, "Assistant Name", 6))
            Assert.Equal("777", Under(Sheet, "Assistant Number", 6))
            ' The second card has no N line, so its Last Name cell stays blank.
            Assert.Equal("", Under(Sheet, "Last Name", 6))
            ' After a finished run, the buttons and the detail boxes must be enabled again.
            Assert.True(Form.Button1.Enabled AndAlso Form.Button2.Enabled AndAlso Form.C_Note.Enabled)

            ' A card that working cannot read stops the conversion and leaves its file free.
            Dim Cards As String() = WriteCards("BDAY:1984")
            Click(Form.Button1, Choose(Cards))
            ' ThrowsAny accepts IndexOutOfRangeException or any type derived from it; the
            ' exception passes out through PerformClick, and the Finally in Click still disposes
            ' the timer.
            Assert.ThrowsAny(Of IndexOutOfRangeException)(Sub() Click(Form.Button2, Choose(Path.Combine(Path.GetDirectoryName(Cards(0)), "out"))))
            ' Opening with FileShare.None fails while any handle to the card is still open, so
            ' this proves the file was let go after the exception.
            File.Open(Cards(0), FileMode.Open, FileAccess.ReadWrite, FileShare.None).Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub CancelAtSave_WritesNothingAndFreesTheButtons()
        Using Form As Form1 = OpenForm()
            Dim Cards As String() = WriteCards("N:Doe;John")
            Click(Form.Button1, Choose(Cards))
            ' Cancelling the save dialog must end the run with one message, and the folder must
            ' still hold exactly the card files, with no out.xlsx.
            Click(Form.Button2, CancelDialog)
            Assert.Equal({"Conversion Stopped"}, Messages)
            Assert.Equal(Cards, Directory.GetFiles(Path.GetDirectoryName(Cards(0))))
            Assert.True(Form.Button1.Enabled AndAlso Form.Button2.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub SelectAll_ClearsAndChecksEveryDetailBox()
        Using Form As Form1 = OpenForm()
            ' Tick raises OnClick, so Select All turns over as it does for a user; the first click
            ' clears every detail box and the second checks them all.
            Tick(Form.C_Select_All)
            Assert.All(DetailBoxes(Form), Sub(Box) Assert.False(Box.Checked, Box.Name))
            Tick(Form.C_Select_All)
            Assert.All(DetailBoxes(Form), Sub(Box) Assert.True(Box.Checked, Box.Name))
        End Using
    End Sub

    <Fact>
    Public Sub ClearedDetails_AreTakenOutOfTheSavedSheet()
        Using Form As Form1 = OpenForm()
            ' Clearing Name and Note takes their columns out of the saved sheet, so every later
            ' column moves left.
            Tick(Form.C_Name)
            Tick(Form.C_Note)
            Dim Sheet = Convert(Form, "N:Doe;John" & vbCrLf & "ORG:Acme;Sales" & vbCrLf & "BDAY:1984-02-15" & vbCrLf & "X-ANNIVERSARY:2005-06-12" & vbCrLf & "NOTE:Hi")
            Assert.Equal({"Company", "Department"}, {Sheet.Cell(2, 1).GetString(), Sheet.Cell(2, 2).GetString()})
            Assert.Equal("Acme", Sheet.Cell(5, 1).GetString())
            ' Dashed dates such as 2005-06-12 are also written day first.
            Assert.Equal({"Anniversary", "12/06/2005"}, {Sheet.Cell(2, 36).GetString(), Sheet.Cell(5, 36).GetString()})
            ' The date format follows Birthday to where the deletions moved it.
            Assert.Equal({"Birthday", "15/02/1984", "dd/MM/yyyy"}, {Sheet.Cell(2, 35).GetString(), Sheet.Cell(5, 35).GetString(), Sheet.Column(35).Style.NumberFormat.Format})
            ' The 42 columns, less the five Name columns and Note, leave 36, so Anniversary, which
            ' stood just before Note, is now the last column used.
            Assert.Equal(36, Sheet.LastColumnUsed().ColumnNumber())
        End Using
    End Sub

    <Fact>
    Public Sub Link_StartsTheAddress()
        ' Mono runs the address as a path under the working directory, so a stand-in browser waits there.
        Dim Folder As String = NewFolder(), Opened As String = Path.Combine(Folder, "opened")
        Dim Browser As String = Path.Combine(Folder, "http:", "www.sample-blog.example")
        Directory.CreateDirectory(Path.GetDirectoryName(Browser))
        ' The script's only effect is to create the file Opened, which the test then waits for.
        File.WriteAllText(Browser, "#!/bin/sh" & vbLf & "touch '" & Opened & "'" & vbLf)
        ' The script has to be executable before it can be started.
        Process.Start("chmod", "+x '" & Browser & "'").WaitForExit()
        Dim Before As String = Environment.CurrentDirectory
        ' The working directory is changed for the click only and put back in Finally, so that
        ' later tests see the old one.
        Environment.CurrentDirectory = Folder
        Try
            Using Form As Form1 = OpenForm()
                ' OnLinkClicked is protected, so it is called through reflection with the form's
                ' first link.
                Dim Clicked As MethodInfo = GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance)
                Clicked.Invoke(Form.LinkLabel1, {New LinkLabelLinkClickedEventArgs(Form.LinkLabel1.Links(0))})
            End Using
        Finally
            Environment.CurrentDirectory = Before
        End Try
        ' The started process runs apart from the test, so the test polls every 100 ms, for up to
        ' 10 seconds, for the file to appear.
        Dim Waited As Stopwatch = Stopwatch.StartNew()
        While Not File.Exists(Opened) AndAlso Waited.ElapsedMilliseconds < 10000
            Threading.Thread.Sleep(100)
        End While
        Assert.True(File.Exists(Opened))
    End Sub
End Class
