' Converts one or more VCF contact files into a single Excel workbook through Excel interop.
' Button1_Click collects the file paths. Button2_Click then creates the workbook, writes a two-row
' header of 42 columns, and calls working once per file so that each file fills one row, starting
' at row 5. After the last file it deletes the columns of every unchecked category, formats the
' sheet, saves it and releases Excel. The form-level xlApp, xlWorkBook, xlWorkSheet and Row_C are
' the state that Button2_Click and working share. The category checkboxes decide both which lines
' working writes and which columns are removed afterwards, and the string "TRIAL" in
' OpenFileDialog1.FileName marks that no file has been chosen yet.
Imports System.Runtime.InteropServices.Marshal
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Reflection
Imports System.String
Public Class Form1
    ''' <summary>
    ''' Excel objects created in Button2_Click and used by working to write cells. They live at form
    ''' level because working takes no parameter for the sheet. They are set anew on each conversion
    ''' and handed to releaseObject when it ends.
    ''' </summary>
    Dim xlApp As Microsoft.Office.Interop.Excel.Application
    Dim xlWorkBook As Microsoft.Office.Interop.Excel.Workbook
    Dim xlWorkSheet As Microsoft.Office.Interop.Excel.Worksheet
    ''' <summary>
    ''' Missing.Value passed to Workbooks.Add leaves that optional argument unset, so Excel adds a
    ''' default blank workbook.
    ''' </summary>
    Dim misValue As Object = System.Reflection.Missing.Value
    Dim Excel_Global_Counter As Integer
    ''' <summary>
    ''' Row that working writes the current contact into. It starts at 4 and Button2_Click adds one
    ''' before each file, so the first file goes to row 5 and the second to row 6, leaving rows 3
    ''' and 4 blank under the header. It is set back to 4 after a workbook is saved.
    ''' </summary>
    Dim Row_C As Integer = 4
    Dim Column_C As Integer

    ''' <summary>
    ''' Lets the user pick any number of .vcf files. FileName is cleared before the dialog opens, so
    ''' a cancelled dialog leaves it empty. It is then set to "TRIAL", the marker that Button2_Click
    ''' tests for to mean that nothing is selected.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        OpenFileDialog1.Multiselect = True
        OpenFileDialog1.Filter = "VCF|*.vcf"
        OpenFileDialog1.InitialDirectory = 0
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.ShowDialog()
        If OpenFileDialog1.FileName = "" Then
            OpenFileDialog1.FileName = "TRIAL"
        End If
    End Sub
    ''' <summary>
    ''' Runs the whole conversion on the UI thread. Both buttons are disabled first and are
    ''' re-enabled on each path that returns normally: no selection, a cancelled save dialog, and a
    ''' completed save. The order of steps matters. The header must be in place before working
    ''' writes rows, and the column deletions must come after all files, because they shift the
    ''' column numbers that working writes to.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Holds the selected paths by index. Indices run from 0 to 100000, so one conversion has
        ' room for 100001 files.
        Dim Files(100000) As String
        Dim File_Path As String
        Dim Temp3 As Integer
        Button1.Enabled = False
        Button2.Enabled = False
        If OpenFileDialog1.FileName = "TRIAL" Then
            MsgBox("Please Select the Files first")
            Button1.Enabled = True
            Button2.Enabled = True
        Else
            ' A new Excel instance is started for each conversion. The "sheet1" worksheet of its
            ' new workbook receives every cell written by the header below and by working.
            xlApp = New Microsoft.Office.Interop.Excel.ApplicationClass
            xlWorkBook = xlApp.Workbooks.Add(misValue)
            xlWorkSheet = xlWorkBook.Sheets("sheet1")
            ' TextBox2 and File_Path both get the folder of the selected file: the full path with
            ' the bare file name removed. For C:\Cards\one.vcf with SafeFileName one.vcf, what
            ' remains is C:\Cards\. The save dialog opens in that folder.
            TextBox2.Text = OpenFileDialog1.FileName.Replace(OpenFileDialog1.SafeFileName, "")
            File_Path = OpenFileDialog1.FileName.Replace(OpenFileDialog1.SafeFileName, "")
            SaveFileDialog1.InitialDirectory = File_Path
            SaveFileDialog1.Filter = "XLSX|*.xlsx"
            SaveFileDialog1.FileName = "Vcf to Excel File"
            ' Cancelling the save dialog discards the unsaved workbook, quits the Excel instance
            ' started above and releases the three COM objects before returning, so nothing from
            ' this attempt is kept.
            If SaveFileDialog1.ShowDialog = DialogResult.Cancel Then
                MsgBox("Conversion Stopped")
                xlWorkBook.Close(False)
                xlApp.Quit()
                releaseObject(xlApp)
                releaseObject(xlWorkBook)
                releaseObject(xlWorkSheet)
                Button1.Enabled = True
                Button2.Enabled = True
                Return
            ElseIf SaveFileDialog1.FileName = "" Then
                SaveFileDialog1.FileName = "Vcf to Excel File"
            End If

            'Create File On Screen
            xlWorkSheet.Cells(1, 1) = "Name"
            ' Row 1 holds a group title over the first column of each group, and row 2 holds the
            ' title of every column. Columns 1 to 42 (A to AP) are laid out here. working writes
            ' to the same column numbers, and the deletion blocks below name the same columns by
            ' letter, so all three must change together.
            xlWorkSheet.Cells(2, 1) = "Last Name"
            xlWorkSheet.Cells(2, 2) = "First Name"
            xlWorkSheet.Cells(2, 3) = "Middle Name"
            xlWorkSheet.Cells(2, 4) = "Title Name"
            xlWorkSheet.Cells(2, 5) = "Suffix"
            xlWorkSheet.Cells(1, 6) = "Organization"
            xlWorkSheet.Cells(2, 6) = "Company"
            xlWorkSheet.Cells(2, 7) = "Department"
            xlWorkSheet.Cells(2, 8) = "Job Title"
            xlWorkSheet.Cells(2, 9) = "Nickname"
            xlWorkSheet.Cells(2, 10) = "Assistant Name"
            xlWorkSheet.Cells(2, 11) = "Assistant Number"
            xlWorkSheet.Cells(2, 12) = "Spouse Name"
            xlWorkSheet.Cells(2, 13) = "Children Name"
            xlWorkSheet.Cells(1, 14) = "Telephone"
            xlWorkSheet.Cells(2, 14) = "Telephone"
            xlWorkSheet.Cells(2, 15) = "Telephone Home"
            xlWorkSheet.Cells(2, 16) = "Telephone Business"
            xlWorkSheet.Cells(1, 17) = "Mobile"
            xlWorkSheet.Cells(2, 17) = "Mobile"
            xlWorkSheet.Cells(2, 18) = "Mobile Home"
            xlWorkSheet.Cells(2, 19) = "Mobile Business"
            xlWorkSheet.Cells(1, 20) = "Video Call"
            xlWorkSheet.Cells(2, 20) = "Video Call"
            xlWorkSheet.Cells(2, 21) = "Video Call Home"
            xlWorkSheet.Cells(2, 22) = "Video Call Business"
            xlWorkSheet.Cells(1, 23) = "FAX"
            xlWorkSheet.Cells(2, 23) = "FAX"
            xlWorkSheet.Cells(2, 24) = "FAX Home"
            xlWorkSheet.Cells(2, 25) = "FAX Business"
            xlWorkSheet.Cells(1, 26) = "Internet Telephone"
            xlWorkSheet.Cells(2, 26) = "Internet Telephone"
            xlWorkSheet.Cells(2, 27) = "Internet Telephone Home"
            xlWorkSheet.Cells(2, 28) = "Internet Telephone Business"
            xlWorkSheet.Cells(2, 29) = "Car Phone"
            xlWorkSheet.Cells(2, 30) = "Pager"
            xlWorkSheet.Cells(2, 31) = "Share Video"
            xlWorkSheet.Cells(1, 32) = "Email"
            xlWorkSheet.Cells(2, 32) = "Email"
            xlWorkSheet.Cells(2, 33) = "Email Home"
            xlWorkSheet.Cells(2, 34) = "Email Business"
            xlWorkSheet.Cells(1, 35) = "URL"
            xlWorkSheet.Cells(2, 35) = "URL"
            xlWorkSheet.Cells(2, 36) = "URL Home"
            xlWorkSheet.Cells(2, 37) = "URL Business"
            xlWorkSheet.Cells(1, 38) = "Address Home"
            xlWorkSheet.Cells(2, 38) = "Home Address Complete"
            xlWorkSheet.Cells(2, 39) = "Business Address Complete"
            xlWorkSheet.Cells(2, 40) = "Birthday"
            xlWorkSheet.Cells(2, 41) = "Anniversary"
            xlWorkSheet.Cells(2, 42) = "Note"

            ' The 21 category boxes stay disabled until after the save, so the choices that
            ' working reads line by line are the same ones the column deletions read afterwards.
            C_Address.Enabled = False
            C_Anniversary.Enabled = False
            C_Assistant_Name.Enabled = False
            C_Assistant_Number.Enabled = False
            C_Birthday.Enabled = False
            C_Car.Enabled = False
            C_Email.Enabled = False
            C_Fax.Enabled = False
            C_Internet.Enabled = False
            C_Job.Enabled = False
            C_Mobile.Enabled = False
            C_Name.Enabled = False
            C_Nick.Enabled = False
            C_Note.Enabled = False
            C_Organization.Enabled = False
            C_Pager.Enabled = False
            C_Share.Enabled = False
            C_Spouse.Enabled = False
            C_Telephone.Enabled = False
            C_URL.Enabled = False
            C_Video.Enabled = False
            CheckBox1.Enabled = False
            ' Shows how many files were selected.
            TextBox1.Text = OpenFileDialog1.FileNames.Length
            If OpenFileDialog1.FileNames.Length >= 1 And OpenFileDialog1.FileName <> "TRIAL" Then
                Try
                    For Temp3 = 0 To OpenFileDialog1.FileNames.Length - 1
                        Files(Temp3) = OpenFileDialog1.FileNames.GetValue(Temp3)
                        ' Row_C advances before working runs, so each file gets the next row. With
                        ' three files, the rows are 5, 6 and 7.
                        Row_C = Row_C + 1
                        working(Files(Temp3))
                    Next
                Catch
                    ' A file that working cannot read stops the conversion: as on Cancel, the workbook
                    ' is closed without saving and Excel is quit and released before the error goes on.
                    xlWorkBook.Close(False)
                    xlApp.Quit()
                    releaseObject(xlApp)
                    releaseObject(xlWorkBook)
                    releaseObject(xlWorkSheet)
                    Throw
                End Try
            Else
                MsgBox("Please Select the Files first")
            End If
            CheckBox1.Enabled = True


            ' Unchecked categories lose their columns, taken from the right end (AP, column 42)
            ' toward A. Deleting a column shifts every column to its right one place left. Working
            ' from the right therefore keeps each letter pointing at its original column: after AP
            ' goes, AO is still Anniversary. Reordering these blocks would delete the wrong
            ' columns.
            If C_Note.Checked = False Then
                Dim Delete_Note As Microsoft.Office.Interop.Excel.Range
                Delete_Note = xlWorkSheet.Columns("AP")
                Delete_Note.Select()
                Delete_Note.Delete()
            End If
            If C_Anniversary.Checked = False Then
                Dim Delete_Anniversary As Microsoft.Office.Interop.Excel.Range
                Delete_Anniversary = xlWorkSheet.Columns("AO")
                Delete_Anniversary.Select()
                Delete_Anniversary.Delete()
            End If
            If C_Birthday.Checked = False Then
                Dim Delete_Birthday As Microsoft.Office.Interop.Excel.Range
                Delete_Birthday = xlWorkSheet.Columns("AN")
                Delete_Birthday.Select()
                Delete_Birthday.Delete()
            End If
            ' Within a group the right column goes first as well: AM (Business Address), then AL
            ' (Home Address).
            If C_Address.Checked = False Then
                Dim Delete_Address As Microsoft.Office.Interop.Excel.Range
                Delete_Address = xlWorkSheet.Columns("AM")
                Delete_Address.Select()
                Delete_Address.Delete()
                Delete_Address = xlWorkSheet.Columns("AL")
                Delete_Address.Select()
                Delete_Address.Delete()
            End If
            If C_URL.Checked = False Then
                Dim Delete_URL As Microsoft.Office.Interop.Excel.Range
                Delete_URL = xlWorkSheet.Columns("AK")
                Delete_URL.Select()
                Delete_URL.Delete()
                Delete_URL = xlWorkSheet.Columns("AJ")
                Delete_URL.Select()
                Delete_URL.Delete()
                Delete_URL = xlWorkSheet.Columns("AI")
                Delete_URL.Select()
                Delete_URL.Delete()
            End If
            If C_Email.Checked = False Then
                Dim Delete_Email As Microsoft.Office.Interop.Excel.Range
                Delete_Email = xlWorkSheet.Columns("AH")
                Delete_Email.Select()
                Delete_Email.Delete()
                Delete_Email = xlWorkSheet.Columns("AG")
                Delete_Email.Select()
                Delete_Email.Delete()
                Delete_Email = xlWorkSheet.Columns("AF")
                Delete_Email.Select()
                Delete_Email.Delete()
            End If
            If C_Share.Checked = False Then
                Dim Delete_Share As Microsoft.Office.Interop.Excel.Range
                Delete_Share = xlWorkSheet.Columns("AE")
                Delete_Share.Select()
                Delete_Share.Delete()
            End If
            If C_Pager.Checked = False Then
                Dim Delete_Pager As Microsoft.Office.Interop.Excel.Range
                Delete_Pager = xlWorkSheet.Columns("AD")
                Delete_Pager.Select()
                Delete_Pager.Delete()
            End If
            If C_Car.Checked = False Then
                Dim Delete_Car As Microsoft.Office.Interop.Excel.Range
                Delete_Car = xlWorkSheet.Columns("AC")
                Delete_Car.Select()
                Delete_Car.Delete()
            End If
            If C_Internet.Checked = False Then
                Dim Del_I As Microsoft.Office.Interop.Excel.Range
                Del_I = xlWorkSheet.Columns("AB")
                Del_I.Select()
                Del_I.Delete()
                Del_I = xlWorkSheet.Columns("AA")
                Del_I.Select()
                Del_I.Delete()
                Del_I = xlWorkSheet.Columns("Z")
                Del_I.Select()
                Del_I.Delete()
            End If
            If C_Fax.Checked = False Then
                Dim Del_Fax As Microsoft.Office.Interop.Excel.Range
                Del_Fax = xlWorkSheet.Columns("Y")
                Del_Fax.Select()
                Del_Fax.Delete()
                Del_Fax = xlWorkSheet.Columns("X")
                Del_Fax.Select()
                Del_Fax.Delete()
                Del_Fax = xlWorkSheet.Columns("W")
                Del_Fax.Select()
                Del_Fax.Delete()
            End If
            If C_Video.Checked = False Then
                Dim Del_Video As Microsoft.Office.Interop.Excel.Range
                Del_Video = xlWorkSheet.Columns("V")
                Del_Video.Select()
                Del_Video.Delete()
                Del_Video = xlWorkSheet.Columns("U")
                Del_Video.Select()
                Del_Video.Delete()
                Del_Video = xlWorkSheet.Columns("T")
                Del_Video.Select()
                Del_Video.Delete()
            End If
            If C_Mobile.Checked = False Then
                Dim Del_Mobile As Microsoft.Office.Interop.Excel.Range
                Del_Mobile = xlWorkSheet.Columns("S")
                Del_Mobile.Select()
                Del_Mobile.Delete()
                Del_Mobile = xlWorkSheet.Columns("R")
                Del_Mobile.Select()
                Del_Mobile.Delete()
                Del_Mobile = xlWorkSheet.Columns("Q")
                Del_Mobile.Select()
                Del_Mobile.Delete()
            End If
            If C_Telephone.Checked = False Then
                Dim Del_Telephone As Microsoft.Office.Interop.Excel.Range
                Del_Telephone = xlWorkSheet.Columns("P")
                Del_Telephone.Select()
                Del_Telephone.Delete()
                Del_Telephone = xlWorkSheet.Columns("O")
                Del_Telephone.Select()
                Del_Telephone.Delete()
                Del_Telephone = xlWorkSheet.Columns("N")
                Del_Telephone.Select()
                Del_Telephone.Delete()
            End If
            If C_Spouse.Checked = False Then
                Dim Del_Spouse As Microsoft.Office.Interop.Excel.Range
                Del_Spouse = xlWorkSheet.Columns("M")
                Del_Spouse.Select()
                Del_Spouse.Delete()
                Del_Spouse = xlWorkSheet.Columns("L")
                Del_Spouse.Select()
                Del_Spouse.Delete()
            End If
            If C_Assistant_Number.Checked = False Then
                Dim Del_Anumber As Microsoft.Office.Interop.Excel.Range
                Del_Anumber = xlWorkSheet.Columns("K")
                Del_Anumber.Select()
                Del_Anumber.Delete()
            End If
            If C_Assistant_Name.Checked = False Then
                Dim Del_Aname As Microsoft.Office.Interop.Excel.Range
                Del_Aname = xlWorkSheet.Columns("J")
                Del_Aname.Select()
                Del_Aname.Delete()
            End If
            If C_Nick.Checked = False Then
                Dim Del_Nickname As Microsoft.Office.Interop.Excel.Range
                Del_Nickname = xlWorkSheet.Columns("I")
                Del_Nickname.Select()
                Del_Nickname.Delete()
            End If
            If C_Job.Checked = False Then
                Dim Del_Title As Microsoft.Office.Interop.Excel.Range
                Del_Title = xlWorkSheet.Columns("H")
                Del_Title.Select()
                Del_Title.Delete()
            End If
            If C_Organization.Checked = False Then
                Dim Del_Company As Microsoft.Office.Interop.Excel.Range
                Del_Company = xlWorkSheet.Columns("G")
                Del_Company.Select()
                Del_Company.Delete()
                Del_Company = xlWorkSheet.Columns("F")
                Del_Company.Select()
                Del_Company.Delete()
            End If
            ' Clearing the Name box removes A to E, and the Name group title in A1 goes with them.
            If C_Name.Checked = False Then
                Dim Del_Name As Microsoft.Office.Interop.Excel.Range
                Del_Name = xlWorkSheet.Columns("E")
                Del_Name.Select()
                Del_Name.Delete()
                Del_Name = xlWorkSheet.Columns("D")
                Del_Name.Select()
                Del_Name.Delete()
                Del_Name = xlWorkSheet.Columns("C")
                Del_Name.Select()
                Del_Name.Delete()
                Del_Name = xlWorkSheet.Columns("B")
                Del_Name.Select()
                Del_Name.Delete()
                Del_Name = xlWorkSheet.Columns("A")
                Del_Name.Select()
                Del_Name.Delete()
            End If
            Dim oSheet_Set_Size As Microsoft.Office.Interop.Excel.Range
            ' AutoFit runs on every column and then on every row after the deletions, so widths
            ' fit the columns that remain.
            oSheet_Set_Size = xlWorkSheet.Cells.EntireColumn()
            oSheet_Set_Size.Columns.AutoFit()
            oSheet_Set_Size = xlWorkSheet.Cells.EntireRow()
            oSheet_Set_Size.Rows.AutoFit()

            Dim Row_F As Microsoft.Office.Interop.Excel.Range
            ' Row_F takes the whole-sheet range, so format "0" applies to every cell and numeric
            ' values show as whole numbers, with no decimals or exponent. The Birthday column gets
            ' its own date format below, which replaces "0" there.
            Row_F = oSheet_Set_Size
            Row_F.Rows.NumberFormat = "0"

            ' The deletions above move Birthday left of AN whenever a column before it was removed,
            ' so its column is found by its title in row 2. A cleared Birthday box leaves none.
            Dim Birthday_Title As Microsoft.Office.Interop.Excel.Range = xlWorkSheet.Rows(2).Find("Birthday")
            If Birthday_Title IsNot Nothing Then
                Row_F = Birthday_Title.EntireColumn
                ' dd/MM/yyyy matches the day/month/year text that working builds from BDAY lines.
                Row_F.Rows.NumberFormat = "dd/MM/yyyy"
                Dim Column_F As Microsoft.Office.Interop.Excel.Range
                Column_F = Birthday_Title.EntireColumn
                Column_F.Rows.NumberFormat = "dd/MM/yyyy"
            End If

            'Excel Commands on Screen

            xlWorkSheet.SaveAs(SaveFileDialog1.FileName)
            ' The workbook has just been written by SaveAs. Excel is then quit, and the three
            ' objects are released in the same order as on the Cancel path.
            xlWorkBook.Close()
            xlApp.Quit()

            releaseObject(xlApp)
            releaseObject(xlWorkBook)
            releaseObject(xlWorkSheet)
            ' Row_C goes back to 4 so that the next conversion starts again at row 5.
            Row_C = 4
            MsgBox("Excel file created")
            ' Everything disabled at the start is re-enabled here, except CheckBox1, which was
            ' re-enabled right after the file loop.
            C_Address.Enabled = True
            C_Anniversary.Enabled = True
            C_Assistant_Name.Enabled = True
            C_Assistant_Number.Enabled = True
            C_Birthday.Enabled = True
            C_Car.Enabled = True
            C_Email.Enabled = True
            C_Fax.Enabled = True
            C_Internet.Enabled = True
            C_Job.Enabled = True
            C_Mobile.Enabled = True
            C_Name.Enabled = True
            C_Nick.Enabled = True
            C_Note.Enabled = True
            C_Organization.Enabled = True
            C_Pager.Enabled = True
            C_Share.Enabled = True
            C_Spouse.Enabled = True
            C_Telephone.Enabled = True
            C_URL.Enabled = True
            C_Video.Enabled = True
            Button1.Enabled = True
            Button2.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Drops the runtime's reference to a COM object with ReleaseComObject. Any exception is
    ''' swallowed, so one failed release does not stop the calls that follow it, and GC.Collect runs
    ''' in Finally on both outcomes.
    ''' </summary>
    Private Sub releaseObject(ByVal obj As Object)
        'Releases the Objects
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub
    ''' <summary>
    ''' Reads one VCF file and writes the properties it recognizes into row Row_C of xlWorkSheet.
    ''' Each line is sorted by its first character, then by character keys taken at fixed positions.
    ''' Values are cut out either with fixed-length Remove calls or after the first ':', so each
    ''' case relies on a particular prefix. The accumulating strings are locals, so they start empty
    ''' for each file, but several lines of one kind in a file either add up or overwrite within the
    ''' same row.
    ''' </summary>
    Private Sub working(ByVal File_Name As String)
        'Opens the Vcf File and stores it in the file variable
        Dim File_Selection As System.IO.StreamReader
        ' The file is read whole and closed at once, so a line that throws below leaves no file open.
        File_Selection = New System.IO.StreamReader(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(File_Name)))
        Dim temp As Integer = 0
        Dim Temp2 As Integer = 0
        Dim First_LL As Char
        Dim XL_Last_Name As String
        Dim XL_First_Name As String
        Dim XL_Middle_Name As String
        Dim XL_Title_Name As String
        Dim XL_Suffix_Name As String
        Dim XL_Home_Address As String
        Dim XL_Business_Address As String
        Dim Second_LL As Char
        Dim SubStr2 As String
        Dim XL_Organisation As String
        Dim XL_Department As String
        Dim XL_Job As String
        Dim Xl_Telephone As String
        Dim XL_Telephone_H As String
        Dim XL_Telephone_W As String
        Dim XL_Mobile_H As String
        Dim XL_Mobile_W As String
        Dim XL_Mobile As String
        Dim Birthday As String
        Dim Word_Temp As String
        Dim Word_Temp1 As String
        Dim Word_Temp2 As String
        Dim Word_Temp3 As String
        Dim Word_Temp4 As String
        Dim Word_Temp5 As String
        Dim Word_Temp6 As String
        Dim Word_Temp7 As String
        Dim Word_Temp1_B As String
        Dim Word_Temp2_B As String
        Dim Word_Temp3_B As String
        Dim Word_Temp4_B As String
        Dim Word_Temp5_B As String
        Dim Word_Temp6_B As String
        Dim Word_Temp7_B As String
        Dim XL_Anniversary As String
        Dim Line_Not As String
        Dim SubStr As String
        Dim SubStr_S As String
        ' Peek returns -1 at the end of the stream, so the loop reads through the last line.
        While (File_Selection.Peek() <> -1) 'Loop untill File is Empty
            'Process on reading each line.
            Line_Not = File_Selection.ReadLine()
            ' Lines of zero or one character are skipped, which keeps Chars(1) below in range.
            If Line_Not.Length > 1 Then

                First_LL = Line_Not.Chars(0)
                'First Letter of Line
                Second_LL = Line_Not.Chars(1)
                'Second Letter of the line
                If Line_Not.Length >= 12 Then
                    ' SubStr_S is the three characters at indices 9 to 11, padded with spaces when
                    ' the line is shorter. Select Case can then compare a fixed three-character
                    ' key instead of throwing on a short line. For "TEL;CELL;HOME:555" it is
                    ' "HOM".
                    SubStr_S = Line_Not.Chars(9) & Line_Not.Chars(10) & Line_Not.Chars(11)
                    'Gets the Third word in the Line.
                ElseIf Line_Not.Length >= 11 Then
                    SubStr_S = Line_Not.Chars(9) & Line_Not.Chars(10) & " "
                ElseIf Line_Not.Length >= 10 Then
                    SubStr_S = Line_Not.Chars(9) & "  "
                Else
                    SubStr_S = "   "
                End If
                If Line_Not.Length >= 7 Then
                    ' SubStr is the three characters at indices 4 to 6, the first word after
                    ' "TEL;" or "ADR;": "TEL;HOME:555" gives "HOM" and "ADR;WORK:" gives "WOR".
                    ' Lines shorter than five characters get a blank key, which matches none of
                    ' the named cases and so falls to Case Else where one exists.
                    SubStr = Line_Not.Chars(4) & Line_Not.Chars(5) & Line_Not.Chars(6)
                    'Gets the 1st word in the line
                ElseIf Line_Not.Length >= 6 Then
                    SubStr = Line_Not.Chars(4) & Line_Not.Chars(5) & " "
                ElseIf Line_Not.Length >= 5 Then
                    SubStr = Line_Not.Chars(4) & "  "
                ElseIf Line_Not.Length >= 4 Then
                    SubStr = "     "
                ElseIf Line_Not.Length >= 3 Then
                    SubStr = "     "
                ElseIf Line_Not.Length >= 2 Then
                    SubStr = "     "
                Else
                    SubStr = "     "
                End If
                If Line_Not.Length >= 4 Then
                    ' SubStr2 is the two characters after "X-", which select the X- property:
                    ' "X-SPOUSE:" gives "SP".
                    SubStr2 = Line_Not.Chars(2) & Line_Not.Chars(3)
                    'Gets the 2nd word in the line
                ElseIf Line_Not.Length >= 3 Then
                    SubStr2 = Line_Not.Chars(2) & " "
                Else
                    SubStr2 = "     "
                End If
                If Line_Not.Length > 1 Then
                    ' Lines are dispatched on their first letter. A line whose first letter has no
                    ' branch here is ignored.
                    If First_LL = "N" Then
                        'Looks for N
                        If Line_Not.Chars(1) = "O" And C_Note.Checked = True Then
                            'If Note section is selected
                            Dim Line_Note As String
                            ' Five characters are dropped, the length of "NOTE:".
                            Line_Note = Line_Not.Remove(0, 5)
                            xlWorkSheet.Cells(Row_C, 42) = Line_Note
                        ElseIf Line_Not.Chars(1) = ":" And C_Name.Checked = True Then
                            'Gets Line after N:
                            Dim Split_N() As String
                            Dim Line_N As String
                            Line_N = Line_Not.Remove(0, 2)
                            ' The name value is split on ';' into last, first, middle, title and
                            ' suffix, written to columns 1 to 5 in that order.
                            Split_N = Line_N.Split(";")

                            temp = Split_N.Length
                            ' Each part is written only if the split produced it, and a name with
                            ' more than five parts writes none of them. "N:Doe;John;;Dr.;" splits
                            ' into five parts and gives Doe, John, an empty middle name, Dr. and
                            ' an empty suffix.
                            If temp = 1 Or temp = 2 Or temp = 3 Or temp = 4 Or temp = 5 Then
                                'Gets the First indication N: =last name
                                If Split_N(0) <> vbNullChar Then
                                    XL_Last_Name = Split_N(0)
                                    xlWorkSheet.Cells(Row_C, 1) = XL_Last_Name
                                Else
                                    XL_Last_Name = ""
                                    xlWorkSheet.Cells(Row_C, 1) = XL_Last_Name
                                End If
                            End If
                            If temp = 2 Or temp = 3 Or temp = 4 Or temp = 5 Then
                                'Second Indication N: =firstname
                                If Split_N(1) <> vbNullChar Then
                                    XL_First_Name = Split_N(1)
                                    xlWorkSheet.Cells(Row_C, 2) = XL_First_Name
                                Else
                                    XL_First_Name = ""
                                    xlWorkSheet.Cells(Row_C, 2) = XL_First_Name
                                End If
                            End If
                            If temp = 3 Or temp = 4 Or temp = 5 Then
                                'Third indication N: =midlename
                                If Split_N(2) <> vbNullChar Then
                                    XL_Middle_Name = Split_N(2)
                                    xlWorkSheet.Cells(Row_C, 3) = XL_Middle_Name
                                Else
                                    XL_Middle_Name = ""
                                    xlWorkSheet.Cells(Row_C, 3) = XL_Middle_Name
                                End If
                            End If
                            If temp = 4 Or temp = 5 Then
                                If Split_N(3) <> vbNullChar Then
                                    XL_Title_Name = Split_N(3)
                                    xlWorkSheet.Cells(Row_C, 4) = XL_Title_Name
                                Else
                                    XL_Title_Name = ""
                                    xlWorkSheet.Cells(Row_C, 4) = XL_Title_Name
                                End If
                            End If
                            If temp = 5 Then
                                If Split_N(4) <> vbNullChar Then
                                    XL_Suffix_Name = Split_N(4)
                                    xlWorkSheet.Cells(Row_C, 5) = XL_Suffix_Name
                                Else
                                    XL_Suffix_Name = ""
                                    xlWorkSheet.Cells(Row_C, 5) = XL_Suffix_Name
                                End If
                            End If
                        End If
                    ElseIf First_LL = "O" Then
                        'Looks for Organization and Department
                        For temp = 4 To Line_Not.Length - 1
                            ' The scan starts at index 4, the first character after "ORG:", and
                            ' looks for the first ';'. The company and department values are set
                            ' only while the Organization box is checked.
                            If Line_Not.Chars(temp) = ";" And C_Organization.Checked = True Then
                                If temp = 4 Then
                                    XL_Organisation = ""
                                    ' A ';' right after "ORG:" means there is no company, and the
                                    ' department is everything after the first five characters.
                                    XL_Department = Line_Not.Remove(0, 5)
                                Else
                                    XL_Department = Line_Not.Remove(0, temp + 1)
                                    For Temp2 = 4 To temp - 1
                                        ' The company is rebuilt character by character from index
                                        ' 4 up to the ';'. For "ORG:AB;Ops", indices 4 and 5 give
                                        ' "AB" and Remove(0, 7) leaves "Ops".
                                        XL_Organisation = XL_Organisation & Line_Not.Chars(Temp2)
                                    Next
                                End If
                                ' Only the first ';' divides the company from the department, so
                                ' "ORG:Acme;Sales;East" gives "Acme" and "Sales;East".
                                Exit For
                            End If
                        Next
                        ' With no ';', as in "ORG:Acme", all after "ORG:" is the company.
                        If Line_Not.Length > 3 And Line_Not.IndexOf(";") = -1 And C_Organization.Checked = True Then
                            XL_Organisation = Line_Not.Remove(0, 4)
                        End If
                        ' These cells are written for every ORG line.
                        xlWorkSheet.Cells(Row_C, 6) = XL_Organisation
                        xlWorkSheet.Cells(Row_C, 7) = XL_Department
                    ElseIf First_LL = "T" Then
                        'If first letter is T
                        If Line_Not.Chars(1) = "E" Then
                            'Telephone Number
                            Select Case SubStr
                                ' CEL lines, such as "TEL;CELL:", are split again on the
                                ' characters at indices 9 to 11 into home, work and plain mobile.
                                Case "CEL"
                                    'Case CEL
                                    If C_Mobile.Checked = True Then
                                        Select Case SubStr_S
                                            Case "HOM"
                                                Dim N_CH_T As String
                                                ' Fourteen characters are dropped, the length of
                                                ' "TEL;CELL;HOME:" and of "TEL;CELL;WORK:".
                                                N_CH_T = Line_Not.Remove(0, 14)
                                                ' Numbers of one kind in the same file are joined.
                                                ' Each one adds " , ", and the cell gets the whole
                                                ' string minus its last two characters. With 111 and
                                                ' then 222 the string becomes "111 , 222 , ", and
                                                ' the cell shows "111 , 222 ".
                                                XL_Mobile_H = XL_Mobile_H & N_CH_T & " , "
                                                xlWorkSheet.Cells(Row_C, 18) = XL_Mobile_H.Remove(XL_Mobile_H.Length - 2, 2)
                                            Case "WOR"
                                                Dim N_CH_T As String
                                                N_CH_T = Line_Not.Remove(0, 14)
                                                XL_Mobile_W = XL_Mobile_W & N_CH_T & " , "
                                                xlWorkSheet.Cells(Row_C, 19) = XL_Mobile_W.Remove(XL_Mobile_W.Length - 2, 2)
                                            Case Else
                                                Dim Mob_I As String
                                                ' Any CEL line without a home or work tag lands in
                                                ' the plain Mobile column. All up to the first ':'
                                                ' goes, as in "TEL;CELL:" or "TEL;CELL;VOICE:".
                                                Mob_I = Line_Not.Remove(0, Line_Not.IndexOf(":") + 1)
                                                XL_Mobile = XL_Mobile & Mob_I & " , "
                                                xlWorkSheet.Cells(Row_C, 17) = XL_Mobile.Remove(XL_Mobile.Length - 2, 2)
                                        End Select
                                    End If
                                Case "HOM"
                                    'Case HOM
                                    If C_Telephone.Checked = True Then
                                        Dim N_CH_T As String
                                        ' All up to the first ':' goes, as in "TEL;HOME:" or
                                        ' "TEL;HOME;VOICE:". Home and work numbers both follow
                                        ' the Telephone box and add up like mobiles.
                                        N_CH_T = Line_Not.Remove(0, Line_Not.IndexOf(":") + 1)
                                        XL_Telephone_H = XL_Telephone_H & N_CH_T & " , "
                                        xlWorkSheet.Cells(Row_C, 15) = XL_Telephone_H.Remove(XL_Telephone_H.Length - 2, 2)
                                    End If
                                Case "WOR"
                                    If C_Telephone.Checked = True Then
                                        Dim N_CH_T As String
                                        N_CH_T = Line_Not.Remove(0, Line_Not.IndexOf(":") + 1)
                                        XL_Telephone_W = XL_Telephone_W & N_CH_T & " , "
                                        xlWorkSheet.Cells(Row_C, 16) = XL_Telephone_W.Remove(XL_Telephone_W.Length - 2, 2)
                                    End If
                                ' Video numbers are told apart by indices 9 to 11:
                                ' "TEL;VIDEO;HOME:" has ";HO" there and "TEL;VIDEO;WORK:" has
                                ' ";WO".
                                Case "VID"
                                    'Case Video
                                    If C_Video.Checked = True Then
                                        Select Case SubStr_S
                                            Case ";HO"
                                                Dim Vid_H As String
                                                ' Fifteen characters are dropped, the length of
                                                ' "TEL;VIDEO;HOME:" and of "TEL;VIDEO;WORK:".
                                                Vid_H = Line_Not.Remove(0, 15)
                                                xlWorkSheet.Cells(Row_C, 21) = Vid_H
                                            Case ";WO"
                                                Dim Vid_W As String
                                                Vid_W = Line_Not.Remove(0, 15)
                                                xlWorkSheet.Cells(Row_C, 22) = Vid_W
                                            Case Else
                                                Dim Vid_N As String
                                                ' Ten characters are dropped, the length of
                                                ' "TEL;VIDEO:". Unlike the mobile and telephone
                                                ' cases, each video line overwrites its cell instead
                                                ' of adding to it.
                                                Vid_N = Line_Not.Remove(0, 10)
                                                xlWorkSheet.Cells(Row_C, 20) = Vid_N
                                        End Select
                                    End If
                                Case "CAR"
                                    If C_Car.Checked = True Then
                                        Dim car_p As String
                                        ' Eight characters are dropped, the length of "TEL;CAR:".
                                        car_p = Line_Not.Remove(0, 8)
                                        xlWorkSheet.Cells(Row_C, 29) = car_p
                                    End If
                                Case "PAG"
                                    If C_Pager.Checked = True Then
                                        Dim pag_p As String
                                        ' Ten characters are dropped, the length of "TEL;PAGER:".
                                        pag_p = Line_Not.Remove(0, 10)
                                        xlWorkSheet.Cells(Row_C, 30) = pag_p
                                    End If
                                Case "FAX"
                                    If C_Fax.Checked = True Then
                                        ' FAX is three letters, so the home or work word starts
                                        ' one place earlier than in CELL lines. Indices 9 to 11
                                        ' therefore read "OME" or "ORK", as in "TEL;FAX;HOME:".
                                        Select Case SubStr_S
                                            Case "OME"
                                                Dim F_H As String
                                                ' Thirteen characters are dropped, the length of
                                                ' "TEL;FAX;HOME:" and of "TEL;FAX;WORK:".
                                                F_H = Line_Not.Remove(0, 13)
                                                xlWorkSheet.Cells(Row_C, 24) = F_H
                                            Case "ORK"
                                                Dim F_W As String
                                                F_W = Line_Not.Remove(0, 13)
                                                xlWorkSheet.Cells(Row_C, 25) = F_W
                                            Case Else
                                                Dim F_N As String
                                                ' Eight characters are dropped, the length of
                                                ' "TEL;FAX:". Fax values overwrite their cell rather
                                                ' than adding up.
                                                F_N = Line_Not.Remove(0, 8)
                                                xlWorkSheet.Cells(Row_C, 23) = F_N
                                        End Select
                                    End If
                                Case Else
                                    If C_Telephone.Checked = True Then
                                        Dim N_CH_T As String
                                        ' Any TE line whose type matches none of the cases above
                                        ' loses all up to the first ':', as in "TEL:" or
                                        ' "TEL;VOICE:".
                                        N_CH_T = Line_Not.Remove(0, Line_Not.IndexOf(":") + 1)
                                        Xl_Telephone = Xl_Telephone & N_CH_T & " , "
                                        xlWorkSheet.Cells(Row_C, 14) = Xl_Telephone.Remove(Xl_Telephone.Length - 2, 2)
                                    End If
                            End Select
                        ElseIf Line_Not.Chars(1) = "I" Then
                            If C_Job.Checked = True Then
                                '''''   Apply Job Title
                                Dim Item_TT As String
                                ' Six characters are dropped, the length of "TITLE:".
                                Item_TT = Line_Not.Remove(0, 6)
                                XL_Job = Item_TT
                                xlWorkSheet.Cells(Row_C, 8) = XL_Job
                            End If
                        End If

                    ElseIf First_LL = "E" Then

                        If Line_Not.Chars(1) = "M" Then
                            ' The email test reads characters 14 and 15 only on a line long enough
                            ' to hold them, so a short "EMAIL:" line goes to the plain Email column.
                            If C_Email.Checked = True Then
                                'If second Loop is = M looks for Email
                                If Line_Not.Length > 15 AndAlso (Line_Not.Chars(14) = ";" And Line_Not.Chars(15) = "H") Then
                                    'Applies Email_H
                                    Dim Em_H As String
                                    ' Twenty characters are dropped, the length of
                                    ' "EMAIL;INTERNET;HOME:" and of "EMAIL;INTERNET;WORK:". The
                                    ' test above looks only at indices 14 and 15, the ';' and the
                                    ' first letter of the type.
                                    Em_H = Line_Not.Remove(0, 20)
                                    xlWorkSheet.Cells(Row_C, 33) = Em_H
                                ElseIf Line_Not.Length > 15 AndAlso (Line_Not.Chars(14) = ";" And Line_Not.Chars(15) = "W") Then
                                    'Applies Email_W
                                    Dim Em_W As String
                                    Em_W = Line_Not.Remove(0, 20)
                                    xlWorkSheet.Cells(Row_C, 34) = Em_W
                                Else
                                    'Applies Email
                                    Dim Em_N As String
                                    ' The address follows the first ':', after "EMAIL;INTERNET:" or
                                    ' a plain "EMAIL:". Any other EM line also goes here.
                                    Em_N = Line_Not.Remove(0, Line_Not.IndexOf(":") + 1)
                                    xlWorkSheet.Cells(Row_C, 32) = Em_N
                                End If
                            End If
                        End If
                    ElseIf First_LL = "U" Then
                        'If First Letter = U Looks for URL
                        If C_URL.Checked = True Then
                            ' The key is the character at index 3 joined to SubStr, so "URL;HOME:"
                            ' gives ";HOM". The line needs at least four characters for Chars(3).
                            Select Case Line_Not.Chars(3) & SubStr
                                'Select Case URL_H
                                Case ";HOM"
                                    Dim U_L_H As String
                                    ' Nine characters are dropped, the length of "URL;HOME:" and
                                    ' of "URL;WORK:".
                                    U_L_H = Line_Not.Remove(0, 9)
                                    xlWorkSheet.Cells(Row_C, 36) = U_L_H
                                'Select Case URL_W
                                Case ";WOR"
                                    Dim U_L_W As String
                                    U_L_W = Line_Not.Remove(0, 9)
                                    xlWorkSheet.Cells(Row_C, 37) = U_L_W
                                Case Else
                                    'Select Case URL
                                    If Second_LL = "R" Then
                                        Dim U_L As String
                                        ' Four characters are dropped, the length of "URL:". A U
                                        ' line whose second letter is not R writes nothing.
                                        U_L = Line_Not.Remove(0, 4)
                                        xlWorkSheet.Cells(Row_C, 35) = U_L
                                    End If
                            End Select
                        End If
                    ElseIf First_LL = "A" Then
                        'If First Letter = A Looks for Address
                        If C_Address.Checked = True Then
                            ' Only the WORK type goes to the business column. Every other A line
                            ' is treated as a home address.
                            Select Case SubStr
                                Case "WOR"
                                    Dim Address_B_Line As String
                                    ' All up to the first ':' goes, as in "ADR;WORK:" or "ADR;WORK;PREF:".
                                    Address_B_Line = Line_Not.Remove(0, Line_Not.IndexOf(":") + 1)
                                    'Looks for Spacebar
                                    Word_Temp = Address_B_Line  'Word after the Spacebar
                                    'Splits the word between SB
                                    'and print on screen each word
                                    Dim Add_WB() As String
                                    ' The value after ':' is split on ';' into up to seven parts,
                                    ' which are joined with commas below.
                                    Add_WB = Word_Temp.Split(";")
                                    temp = Add_WB.Length
                                    ' A part is copied only if the split produced it, and a value
                                    ' with more than seven parts copies none. A part that the
                                    ' value lacks keeps whatever an earlier WORK line of this file
                                    ' set, and is empty on the first such line.
                                    If temp = 1 Or temp = 2 Or temp = 3 Or temp = 4 Or temp = 5 Or temp = 6 Or temp = 7 Then
                                        If Add_WB(0) <> vbNullChar Then
                                            Word_Temp1_B = Add_WB(0)
                                        Else
                                            Word_Temp1_B = ""
                                        End If
                                    End If
                                    If temp = 2 Or temp = 3 Or temp = 4 Or temp = 5 Or temp = 6 Or temp = 7 Then
                                        If Add_WB(1) <> vbNullChar Then
                                            Word_Temp2_B = Add_WB(1)
                                        Else
                                            Word_Temp2_B = ""
                                        End If
                                    End If
                                    If temp = 3 Or temp = 4 Or temp = 5 Or temp = 6 Or temp = 7 Then
                                        If Add_WB(2) <> vbNullChar Then
                                            Word_Temp3_B = Add_WB(2)
                                        Else
                                            Word_Temp3_B = ""
                                        End If
                                    End If
                                    If temp = 4 Or temp = 5 Or temp = 6 Or temp = 7 Then
                                        If Add_WB(3) <> vbNullChar Then
                                            Word_Temp4_B = Add_WB(3)
                                        Else
                                            Word_Temp4_B = ""
                                        End If
                                    End If
                                    If temp = 5 Or temp = 6 Or temp = 7 Then
                                        If Add_WB(4) <> vbNullChar Then
                                            Word_Temp5_B = Add_WB(4)
                                        Else
                                            Word_Temp5_B = ""
                                        End If
                                    End If
                                    If temp = 6 Or temp = 7 Then
                                        If Add_WB(5) <> vbNullChar Then
                                            Word_Temp6_B = Add_WB(5)
                                        Else
                                            Word_Temp6_B = ""
                                        End If
                                    End If
                                    If temp = 7 Then
                                        If Add_WB(6) <> vbNullChar Then
                                            Word_Temp7_B = Add_WB(6)
                                        Else
                                            Word_Temp7_B = ""
                                        End If
                                    End If
                                    ' All seven parts are joined with commas, empty ones included.
                                    ' ";;Street;Town;Region;Code;Country" gives
                                    ' ",,Street,Town,Region,Code,Country".
                                    XL_Business_Address = Word_Temp1_B & "," & Word_Temp2_B & "," & Word_Temp3_B & "," & Word_Temp4_B & "," & Word_Temp5_B & "," & Word_Temp6_B & "," & Word_Temp7_B
                                    xlWorkSheet.Cells(Row_C, 39) = XL_Business_Address
                                Case Else
                                    Dim Address_H_Line As String
                                    ' Every A line other than the WORK type comes here and loses
                                    ' all up to the first ':', so "ADR:" and "ADR;HOME:" both go.
                                    Address_H_Line = Line_Not.Remove(0, Line_Not.IndexOf(":") + 1)
                                    'Looks for Spacebar
                                    Word_Temp = Address_H_Line  'Word after the Spacebar
                                    'Splits the word between SB
                                    'and print on screen each word
                                    Dim Add_HB() As String
                                    ' This is the same split as in the WORK case, but into its own
                                    ' set of seven variables, so home and business parts stay
                                    ' apart.
                                    Add_HB = Word_Temp.Split(";")
                                    temp = Add_HB.Length
                                    If temp = 1 Or temp = 2 Or temp = 3 Or temp = 4 Or temp = 5 Or temp = 6 Or temp = 7 Then
                                        If Add_HB(0) <> vbNullChar Then
                                            Word_Temp1 = Add_HB(0)
                                        Else
                                            Word_Temp1 = ""
                                        End If
                                    End If
                                    If temp = 2 Or temp = 3 Or temp = 4 Or temp = 5 Or temp = 6 Or temp = 7 Then
                                        If Add_HB(1) <> vbNullChar Then
                                            Word_Temp2 = Add_HB(1)
                                        Else
                                            Word_Temp2 = ""
                                        End If
                                    End If
                                    If temp = 3 Or temp = 4 Or temp = 5 Or temp = 6 Or temp = 7 Then
                                        If Add_HB(2) <> vbNullChar Then
                                            Word_Temp3 = Add_HB(2)
                                        Else
                                            Word_Temp3 = ""
                                        End If
                                    End If
                                    If temp = 4 Or temp = 5 Or temp = 6 Or temp = 7 Then
                                        If Add_HB(3) <> vbNullChar Then
                                            Word_Temp4 = Add_HB(3)
                                        Else
                                            Word_Temp4 = ""
                                        End If
                                    End If
                                    If temp = 5 Or temp = 6 Or temp = 7 Then
                                        If Add_HB(4) <> vbNullChar Then
                                            Word_Temp5 = Add_HB(4)
                                        Else
                                            Word_Temp5 = ""
                                        End If
                                    End If
                                    If temp = 6 Or temp = 7 Then
                                        If Add_HB(5) <> vbNullChar Then
                                            Word_Temp6 = Add_HB(5)
                                        Else
                                            Word_Temp6 = ""
                                        End If

                                    End If

                                    If temp = 7 Then
                                        If Add_HB(6) <> vbNullChar Then
                                            Word_Temp7 = Add_HB(6)
                                        Else
                                            Word_Temp7 = ""
                                        End If
                                    End If
                                    ' Each home address line overwrites column 38, so the last one
                                    ' in the file is the one kept. The business column behaves the
                                    ' same way.
                                    XL_Home_Address = Word_Temp1 & "," & Word_Temp2 & "," & Word_Temp3 & "," & Word_Temp4 & "," & Word_Temp5 & "," & Word_Temp6 & "," & Word_Temp7
                                    xlWorkSheet.Cells(Row_C, 38) = XL_Home_Address
                            End Select
                        End If
                    ElseIf First_LL = "B" Then
                        'If First Letter = B Looks for BDAY OR Birthday 
                        If Line_Not.Chars(1) = "D" And C_Birthday.Checked = True Then
                            ' BDAY is read as year at 5 to 8, month at 9 and 10, day at 11 and 12,
                            ' and rebuilt as day/month/year. "BDAY:19840215" becomes "15/02/1984".
                            ' The dashes of "BDAY:1984-02-15" are dropped first to give that form.
                            ' The line needs at least 13 characters or Chars throws.
                            Line_Not = Line_Not.Replace("-", "")
                            Dim Birthday_Vcf_1 As String() = New String(9) {}
                            Birthday_Vcf_1(0) = Line_Not.Chars(11)
                            Birthday_Vcf_1(1) = Line_Not.Chars(12)
                            Birthday_Vcf_1(2) = "/"
                            Birthday_Vcf_1(3) = Line_Not.Chars(9)
                            Birthday_Vcf_1(4) = Line_Not.Chars(10)
                            Birthday_Vcf_1(5) = "/"
                            Birthday_Vcf_1(6) = Line_Not.Chars(5)
                            Birthday_Vcf_1(7) = Line_Not.Chars(6)
                            Birthday_Vcf_1(8) = Line_Not.Chars(7)
                            Birthday_Vcf_1(9) = Line_Not.Chars(8)
                            Birthday = Birthday_Vcf_1(0) & Birthday_Vcf_1(1) & Birthday_Vcf_1(2) & Birthday_Vcf_1(3) & Birthday_Vcf_1(4) & Birthday_Vcf_1(5) & Birthday_Vcf_1(6) & Birthday_Vcf_1(7) & Birthday_Vcf_1(8) & Birthday_Vcf_1(9)
                            ' The day/month/year text goes to column 40, which Button2_Click later
                            ' formats as dd/MM/yyyy.
                            xlWorkSheet.Cells(Row_C, 40) = Birthday
                        End If
                    ElseIf First_LL = "X" Then
                        ' The two characters after "X-" choose the property. X- lines that match
                        ' no case are ignored.
                        Select Case SubStr2
                            Case "NI"
                                'X-Nickname
                                If C_Nick.Checked = True Then
                                    Dim x_N_1 As String
                                    ' Eleven characters are dropped, the length of "X-NICKNAME:".
                                    x_N_1 = Line_Not.Remove(0, 11)
                                    xlWorkSheet.Cells(Row_C, 9) = x_N_1
                                End If
                            Case "SP"
                                'X-Spouse
                                If C_Spouse.Checked = True Then
                                    Dim x_S_1 As String
                                    ' Nine characters are dropped, the length of "X-SPOUSE:".
                                    x_S_1 = Line_Not.Remove(0, 9)
                                    xlWorkSheet.Cells(Row_C, 12) = x_S_1
                                End If
                            ' Children is controlled by the Spouse box, and the Spouse deletion
                            ' block also removes both columns, L and M, together. Eleven
                            ' characters are dropped, the length of "X-CHILDREN:".
                            Case "CH"
                                'X-Children
                                If C_Spouse.Checked = True Then
                                    Dim x_C_1 As String
                                    x_C_1 = Line_Not.Remove(0, 11)
                                    xlWorkSheet.Cells(Row_C, 13) = x_C_1
                                End If
                            Case "AN"
                                'X-Anniversary
                                If C_Anniversary.Checked = True Then
                                    Dim X_A_1() As String = New String(9) {}
                                    ' The anniversary date starts after the 14-character
                                    ' "X-ANNIVERSARY:". Year is at 14 to 17, month 18 and 19, day
                                    ' 20 and 21. "X-ANNIVERSARY:20050612" becomes "12/06/2005".
                                    ' The dashes of a date such as "2005-06-12" are dropped first.
                                    ' The line needs at least 22 characters.
                                    Line_Not = "X-ANNIVERSARY:" & Line_Not.Remove(0, 14).Replace("-", "")
                                    X_A_1(0) = Line_Not.Chars(20)
                                    X_A_1(1) = Line_Not.Chars(21)
                                    X_A_1(2) = "/"
                                    X_A_1(3) = Line_Not.Chars(18)
                                    X_A_1(4) = Line_Not.Chars(19)
                                    X_A_1(5) = "/"
                                    X_A_1(6) = Line_Not.Chars(14)
                                    X_A_1(7) = Line_Not.Chars(15)
                                    X_A_1(8) = Line_Not.Chars(16)
                                    X_A_1(9) = Line_Not.Chars(17)
                                    XL_Anniversary = X_A_1(0) & X_A_1(1) & X_A_1(2) & X_A_1(3) & X_A_1(4) & X_A_1(5) & X_A_1(6) & X_A_1(7) & X_A_1(8) & X_A_1(9)
                                    ' The rebuilt text goes to column 41. Unlike Birthday, this
                                    ' column gets no date format in Button2_Click.
                                    xlWorkSheet.Cells(Row_C, 41) = XL_Anniversary
                                End If
                            ' X-SI lines are sorted by indices 5 and 6. A ';' then 'V' goes to the
                            ' internet-telephone columns (26 to 28) under the Internet box, and a
                            ' ';' then 'S' goes to Share Video (31) under the Share box. Anything
                            ' else writes nothing. The line needs at least seven characters for
                            ' these tests.
                            Case "SI"
                                'X-SIP
                                'If group=internet then telephone
                                If Line_Not.Chars(5) = ";" And Line_Not.Chars(6) = "V" Then
                                    ' Within the V form, a ';' at index 10 and 'H' or 'W' at index
                                    ' 11 select the home or work column, and the first 16
                                    ' characters are dropped. Otherwise the first 11 are dropped
                                    ' and the value goes to the plain column.
                                    If C_Internet.Checked = True Then
                                        '''''  X-Sip;Video
                                        If Line_Not.Chars(10) = ";" And Line_Not.Chars(11) = "H" Then
                                            Dim x_S_V_H As String
                                            x_S_V_H = Line_Not.Remove(0, 16)
                                            xlWorkSheet.Cells(Row_C, 27) = x_S_V_H
                                        ElseIf Line_Not.Chars(10) = ";" And Line_Not.Chars(11) = "W" Then
                                            Dim x_S_V_W As String
                                            x_S_V_W = Line_Not.Remove(0, 16)
                                            xlWorkSheet.Cells(Row_C, 28) = x_S_V_W
                                        Else
                                            Dim x_S_V As String
                                            x_S_V = Line_Not.Remove(0, 11)
                                            xlWorkSheet.Cells(Row_C, 26) = x_S_V
                                        End If
                                    End If
                                ElseIf Line_Not.Chars(5) = ";" And Line_Not.Chars(6) = "S" Then
                                    If C_Share.Checked = True Then
                                        'Share Video
                                        Dim share_V As String
                                        ' The first 11 characters are dropped, as in the plain V
                                        ' form.
                                        share_V = Line_Not.Remove(0, 11)
                                        xlWorkSheet.Cells(Row_C, 31) = share_V
                                    End If
                                End If
                            ' X-IM lines are matched here so that they write nothing.
                            Case "IM"
                                'X-IM (Instant Message)

                            Case "AS"
                                'X-AS (Assistant)
                                If Line_Not.Chars(11) = "-" And Line_Not.Chars(12) = "T" Then
                                    ' A '-' at index 11 and 'T' at index 12 mark the assistant's
                                    ' number, which goes to column 11 after 16 characters are
                                    ' dropped. Any other X-AS line is taken as the assistant's
                                    ' name and goes to column 10 after 12 characters are dropped.
                                    ' A number line with the number box cleared writes nothing and
                                    ' does not reach the name branch.
                                    If C_Assistant_Number.Checked = True Then
                                        Dim Ass_N As String
                                        Ass_N = Line_Not.Remove(0, 16)
                                        xlWorkSheet.Cells(Row_C, 11) = Ass_N
                                    End If
                                ElseIf C_Assistant_Name.Checked = True Then
                                    Dim Ass_T As String
                                    Ass_T = Line_Not.Remove(0, 12)
                                    xlWorkSheet.Cells(Row_C, 10) = Ass_T
                                End If
                        End Select
                    End If
                End If
            End If
        End While
        File_Selection.Close()
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
    End Sub

    ''' <summary>
    ''' Sets the "TRIAL" marker for "no files yet" and starts with every category checked.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Checks all the options of vcf file
        OpenFileDialog1.FileName = "TRIAL"
        C_Address.Checked = True
        C_Anniversary.Checked = True
        C_Assistant_Name.Checked = True
        C_Assistant_Number.Checked = True
        C_Birthday.Checked = True
        C_Car.Checked = True
        C_Email.Checked = True
        C_Fax.Checked = True
        C_Internet.Checked = True
        C_Job.Checked = True
        C_Mobile.Checked = True
        C_Name.Checked = True
        C_Nick.Checked = True
        C_Note.Checked = True
        C_Organization.Checked = True
        C_Pager.Checked = True
        C_Share.Checked = True
        C_Spouse.Checked = True
        C_Telephone.Checked = True
        C_URL.Checked = True
        C_Video.Checked = True
        ' If Select All was not already checked, setting it fires C_Select_All_CheckedChanged,
        ' which sets the 21 boxes again to the same state as the lines above.
        C_Select_All.Checked = True
    End Sub

    ''' <summary>
    ''' Checking Select All checks all 21 category boxes, and clearing it clears them all. Only a
    ''' change to Select All itself drives this; changing a single box leaves Select All as it is.
    ''' </summary>
    Private Sub C_Select_All_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Select_All.CheckedChanged
        If C_Select_All.Checked = True Then
            'Marks all the checkboxes under the select By types 
            C_Address.Checked = True
            C_Anniversary.Checked = True
            C_Assistant_Name.Checked = True
            C_Assistant_Number.Checked = True
            C_Birthday.Checked = True
            C_Car.Checked = True
            C_Email.Checked = True
            C_Fax.Checked = True
            C_Internet.Checked = True
            C_Job.Checked = True
            C_Mobile.Checked = True
            C_Name.Checked = True
            C_Nick.Checked = True
            C_Note.Checked = True
            C_Organization.Checked = True
            C_Pager.Checked = True
            C_Share.Checked = True
            C_Spouse.Checked = True
            C_Telephone.Checked = True
            C_URL.Checked = True
            C_Video.Checked = True
        Else
            C_Address.Checked = False
            C_Anniversary.Checked = False
            C_Assistant_Name.Checked = False
            C_Assistant_Number.Checked = False
            C_Birthday.Checked = False
            C_Car.Checked = False
            C_Email.Checked = False
            C_Fax.Checked = False
            C_Internet.Checked = False
            C_Job.Checked = False
            C_Mobile.Checked = False
            C_Name.Checked = False
            C_Nick.Checked = False
            C_Note.Checked = False
            C_Organization.Checked = False
            C_Pager.Checked = False
            C_Share.Checked = False
            C_Spouse.Checked = False
            C_Telephone.Checked = False
            C_URL.Checked = False
            C_Video.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Process.Start with a web address hands it to the shell, which opens it in the default
    ''' browser.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        'Hyperlink
        Process.Start("http://www.sample-blog.example")
    End Sub
End Class
