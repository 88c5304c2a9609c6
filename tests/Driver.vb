' One form at a time: the dialogs and message boxes are found among Application.OpenForms.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives Form1 as a user does: buttons are pressed with PerformClick, and while a click runs a timer
''' answers each file dialog that opens with the next of the given answers (cancelling any beyond them) and
''' presses OK on each message box, keeping what it said.
''' </summary>
Friend Module Driver
    Friend ReadOnly Messages As New List(Of String)

    Friend Function OpenForm() As Form1
        Dim Form As New Form1
        Form.Show()
        Application.DoEvents()
        Return Form
    End Function

    ''' <summary>The detail boxes of the Select Details tab, Select All aside.</summary>
    Friend Function DetailBoxes(ByVal Form As Form1) As List(Of CheckBox)
        Return Form.TabPage2.Controls.OfType(Of GroupBox)().SelectMany(Function(Group) Group.Controls.OfType(Of CheckBox)()).ToList()
    End Function

    Friend Sub Click(ByVal Button As Button, ByVal ParamArray Answers() As Action(Of Form))
        Dim Pending As New Queue(Of Action(Of Form))(Answers)
        Dim Answered As New HashSet(Of Form)
        Dim Ticker As New Timer With {.Interval = 50}
        Messages.Clear()
        AddHandler Ticker.Tick,
            Sub()
                For Each Open As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If Not Open.Modal OrElse Not Open.Visible OrElse Not Answered.Add(Open) Then Continue For
                    Dim Text As FieldInfo = Open.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                    If Text IsNot Nothing Then
                        Messages.Add(CStr(Text.GetValue(Open)))
                        Open.DialogResult = DialogResult.OK
                    ElseIf Pending.Count > 0 Then
                        Pending.Dequeue()(Open)
                    Else
                        CancelDialog(Open)
                    End If
                Next
            End Sub
        Ticker.Start()
        Try
            Button.PerformClick()
        Finally
            Ticker.Dispose()
        End Try
        Assert.Empty(Pending)
    End Sub

    ''' <summary>Types the paths into the dialog's file name box, each in quotes, and presses its OK button.</summary>
    Friend Function Choose(ByVal ParamArray Paths() As String) As Action(Of Form)
        Return Sub(Dialog)
                   Dim Name As ComboBox = Dialog.Controls.OfType(Of ComboBox)().First(Function(Box) Box.DropDownStyle = ComboBoxStyle.DropDown)
                   Name.Text = String.Join(" ", Paths.Select(Function(Path) """" & Path & """"))
                   CType(Dialog.AcceptButton, Button).PerformClick()
               End Sub
    End Function

    Friend ReadOnly CancelDialog As Action(Of Form) = Sub(Dialog) CType(Dialog.CancelButton, Button).PerformClick()

    Friend Function NewFolder() As String
        Dim Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(Folder)
        Return Folder
    End Function

    ''' <summary>Writes each card to its own .vcf file in a new folder and returns their paths.</summary>
    Friend Function WriteCards(ByVal ParamArray Cards() As String) As String()
        Dim Folder As String = NewFolder()
        Dim Files As New List(Of String)
        For Each Card As String In Cards
            Files.Add(Path.Combine(Folder, "card" & Files.Count & ".vcf"))
            File.WriteAllText(Files.Last(), "BEGIN:VCARD" & vbCrLf & "VERSION:2.1" & vbCrLf & Card & vbCrLf & "END:VCARD" & vbCrLf)
        Next
        Return Files.ToArray()
    End Function

    ''' <summary>
    ''' Picks the written cards with Select VCF files, then presses Create Excel File and saves as out.xlsx
    ''' beside them. Returns the saved sheet.
    ''' </summary>
    Friend Function Convert(ByVal Form As Form1, ByVal ParamArray Cards() As String) As IXLWorksheet
        Dim Files As String() = WriteCards(Cards)
        Dim Folder As String = Path.GetDirectoryName(Files(0))
        Click(Form.Button1, Choose(Files))
        Click(Form.Button2, Choose(Path.Combine(Folder, "out")))
        Return New XLWorkbook(Path.Combine(Folder, "out.xlsx")).Worksheet(1)
    End Function

    ''' <summary>Clicks a check box, which turns it over as a user's click does.</summary>
    Friend Sub Tick(ByVal Box As CheckBox)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Box, {EventArgs.Empty})
    End Sub

    ''' <summary>The text in row Row under the column titled Title in row 2.</summary>
    Friend Function Under(ByVal Sheet As IXLWorksheet, ByVal Title As String, Optional ByVal Row As Integer = 5) As String
        Return Sheet.Row(2).CellsUsed().Single(Function(Cell) Cell.GetString() = Title).WorksheetColumn().Cell(Row).GetString()
    End Function
End Module
