Imports System.IO

<Assembly: CollectionBehavior(CollectionBehavior.CollectionPerAssembly)>

''' <summary>
''' Shared steps of the form tests: a shown form, a .ble file written by the test, and a row picked
''' as a user picks it.
''' </summary>
Public Module FormTestSteps

    ''' <summary>
    ''' Show runs the form's load work, and DoEvents then handles the pending window messages, so
    ''' the controls are in their shown state before a test reads or drives them.
    ''' </summary>
    Public Function ShowForm() As BLEEditorForm
        Dim form As New BLEEditorForm()
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    ''' <summary>
    ''' Writes a .ble file: the version word, then each row's command ID and parameters.
    ''' </summary>
    Public Function WriteBle(ByVal nVersion As Integer, ByVal ParamArray rows As Integer()()) As String
        ' A new GUID-based name per call gives every test its own file, so no test reads another
        ' test's script.
        Dim sPath As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".ble")
        ' BinaryWriter writes each Integer as four little-endian bytes with nothing between rows;
        ' for example WriteBle(1, {3, 100}) gives 12 bytes holding 1, 3 and 100, so row boundaries
        ' come only from the values themselves.
        Using writer As New BinaryWriter(File.Create(sPath))
            writer.Write(nVersion)
            For Each row As Integer() In rows
                For Each nValue As Integer In row
                    writer.Write(nValue)
                Next
            Next
        End Using
        ' The Using block has closed the file by now, so the form can open it at once.
        Return sPath
    End Function

    ''' <summary>
    ''' Setting Selected raises the list view's selection handling; DoEvents lets any messages it
    ''' queued run before the caller checks the editor.
    ''' </summary>
    Public Sub SelectRow(ByVal form As BLEEditorForm, ByVal nIndex As Integer)
        form.lvBleCommands.Items(nIndex).Selected = True
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Runs action and closes each message box that it shows, as a user answering OK; returns how
    ''' many it showed.
    ''' </summary>
    Public Function AnswerMessageBoxes(ByVal action As Action) As Integer
        ' The Tick handler runs on the UI thread and adds to this counter, so the counter holds
        ' the total across all ticks.
        Dim nShown As Integer = 0
        ' This Tick-based Timer only fires while the message loop is pumped, which happens while
        ' the action sits in a modal dialog.
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick, Sub()
                                       ' ToArray snapshots the open forms, so closing one cannot
                                       ' alter the sequence being walked.
                                       For Each dialog As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                           ' Editor forms stay open; every other open form found
                                           ' on a tick counts as one shown box.
                                           If Not TypeOf dialog Is BLEEditorForm Then
                                               nShown += 1
                                               dialog.Close()
                                           End If
                                       Next
                                   End Sub
            ' The timer must start before the action, because the action does not return until its
            ' dialogs are answered.
            timer.Start()
            action()
        End Using
        ' Disposing the timer at End Using stops it, so nothing more is counted after the action
        ' ends.
        Return nShown
    End Function

    ''' <summary>
    ''' The whole row comes back with subitem 0 first, so an assertion also checks how many columns
    ''' the row has.
    ''' </summary>
    Public Function RowTexts(ByVal form As BLEEditorForm, ByVal nIndex As Integer) As String()
        Dim lvi As ListViewItem = form.lvBleCommands.Items(nIndex)
        Return Enumerable.Range(0, lvi.SubItems.Count).Select(Function(i) lvi.SubItems(i).Text).ToArray()
    End Function

End Module

Public Class StartAndRowsTests

    <Fact>
    Public Sub StartFillsCommandsAndMakesModelsDb()
        ' The file is deleted first, so the later Load proves that starting the form writes
        ' ModelsDb.xml beside the executable.
        Dim sModels As String = Path.Combine(Application.StartupPath, "ModelsDb.xml")
        File.Delete(sModels)
        Using form As BLEEditorForm = ShowForm()
            Assert.Equal(15, form.cbCommand.Items.Count)
            Assert.Equal("01 - Delay", form.cbCommand.Items(0))
            Assert.Equal("0F - Fade", form.cbCommand.Items(13))
        End Using
        ' The file is read after the form is disposed, with its root element expected to be
        ' Models.
        Dim xmlModels As New Xml.XmlDocument
        xmlModels.Load(sModels)
        Assert.Equal("Models", xmlModels.DocumentElement.Name)
    End Sub

    <Fact>
    Public Sub OpenListsRowsWithNamesAndLeds()
        ' Six rows parse in step only if 02 takes two values, 03 one, 06 six, 0F three and 04
        ' three; the ID 99 that follows becomes a sixth row with no command name.
        Dim sPath As String = WriteBle(3, {2, 5, 100}, {3, 200}, {6, 1, 255, 0, 0, 300, 0}, {15, 1, 2, 3}, {4, 7, 40, 300}, {99})
        Using form As BLEEditorForm = ShowForm()
            form.LoadBleFile(sPath)
            Assert.Equal(6, form.lvBleCommands.Items.Count)
            Assert.Equal({"6", "", "UNKNOWN!!! Error afrer"}, RowTexts(form, 5))
            ' Column 0 numbers rows from 1, column 1 holds the command text, and the parameters
            ' follow.
            Assert.Equal({"1", "02 - Change 1 LED", "5", "100"}, RowTexts(form, 0))
            Assert.Equal({"4", "0F - Fade", "1", "2", "3"}, RowTexts(form, 3))
            Assert.Equal({"5", "04 - Blink", "7", "40", "300"}, RowTexts(form, 4))
            ' lvLeds gets the first parameter of the 02 and 04 rows (5 and 7), and lvColorLeds
            ' gets the first parameter of the 06 row.
            Assert.Equal({"5", "7"}, form.lvLeds.Items.Cast(Of ListViewItem).Select(Function(lvi) lvi.Text))
            Assert.Equal({"1"}, form.lvColorLeds.Items.Cast(Of ListViewItem).Select(Function(lvi) lvi.Text))
            ' The version word read from the file is shown as text.
            Assert.Equal("3", form.tbVersion.Text)
            Assert.EndsWith(Path.GetFileNameWithoutExtension(sPath) & ".ble", form.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SelectingRowFillsEditor()
        ' Selecting row 1 (Blink 7, 40, 300) fills three parameter boxes, names them, and disables
        ' the fourth box, which Blink does not use.
        Dim sPath As String = WriteBle(1, {2, 5, 100}, {4, 7, 40, 300})
        Using form As BLEEditorForm = ShowForm()
            form.LoadBleFile(sPath)
            SelectRow(form, 1)
            Assert.Equal("04 - Blink", form.cbCommand.Text)
            Assert.Equal({"7", "40", "300"}, {form.tbP1.Text, form.tbP2.Text, form.tbP3.Text})
            Assert.Equal({"LED ID", "Light %", "Time ms"}, {form.lP1.Text, form.lP2.Text, form.lP3.Text})
            Assert.False(form.tbP4.Enabled)
            Assert.True(form.btnInsert.Enabled AndAlso form.btnDelete.Enabled AndAlso form.btnMoveDown.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ChangingCommandRewritesSelectedRow()
        ' LoadBleFile leaves row 0 selected, so the combo change below rewrites row 0 without a
        ' SelectRow call.
        Dim sPath As String = WriteBle(1, {4, 7, 40, 300}, {3, 200})
        Using form As BLEEditorForm = ShowForm()
            form.LoadBleFile(sPath)
            form.cbCommand.SelectedItem = "02 - Change 1 LED"
            Application.DoEvents()
            ' Tag holds the command ID as an Integer. Switching from Blink to 02 keeps the first
            ' two values (7, 40) and drops 300, and row 1 stays as it was.
            Assert.Equal(2, form.lvBleCommands.Items(0).Tag)
            Assert.Equal({"1", "02 - Change 1 LED", "7", "40"}, RowTexts(form, 0))
            Assert.Equal("Light %", form.lP2.Text)
            Assert.False(form.tbP3.Enabled)
            Assert.Equal({"2", "03 - Wait", "200"}, RowTexts(form, 1))
        End Using
    End Sub

    <Fact>
    Public Sub AddInsertDeleteKeepRowsNumbered()
        ' Add appends a row with empty parameters and selects it, giving the order Wait, Wait,
        ' Change.
        Dim sPath As String = WriteBle(1, {3, 100}, {3, 200})
        Using form As BLEEditorForm = ShowForm()
            form.LoadBleFile(sPath)
            form.cbCommand.SelectedItem = "02 - Change 1 LED"
            form.btnAddNew.PerformClick()
            Assert.Equal({"3", "02 - Change 1 LED", "", ""}, RowTexts(form, 2))
            Assert.True(form.lvBleCommands.Items(2).Selected)

            SelectRow(form, 1)
            ' Insert puts a row before the selected one, using the command that selecting row 1
            ' put in the combo, and renumbers the rows after it.
            form.btnInsert.PerformClick()
            Assert.Equal(4, form.lvBleCommands.Items.Count)
            Assert.Equal({"2", "03 - Wait", ""}, RowTexts(form, 1))
            Assert.Equal({"3", "03 - Wait", "200"}, RowTexts(form, 2))
            Assert.True(form.lvBleCommands.Items(1).Selected)

            ' Deleting row 1 moves the old 200 row back to index 1 and selects it.
            form.btnDelete.PerformClick()
            Assert.Equal({"2", "03 - Wait", "200"}, RowTexts(form, 1))
            Assert.True(form.lvBleCommands.Items(1).Selected)

            ' Deleting the last row (index 2) selects the new last row, index 1.
            SelectRow(form, 2)
            form.btnDelete.PerformClick()
            Assert.Equal(2, form.lvBleCommands.Items.Count)
            Assert.True(form.lvBleCommands.Items(1).Selected)
        End Using
    End Sub

End Class

''' <summary>
''' Each test writes a script through the form and reads it back in a fresh form.
''' </summary>
Public Class FileMenuTests

    <Fact>
    Public Sub NewThenBuiltScriptSavesAndOpensAgain()
        Dim sPath As String = WriteBle(2, {3, 100})
        ' WriteBle(0) already ends in .ble, so this gives a fresh temp path whose file holds only
        ' the version word.
        Dim sSaved As String = Path.ChangeExtension(WriteBle(0), ".ble")
        Using form As BLEEditorForm = ShowForm()
            form.LoadBleFile(sPath)
            form.NewToolStripMenuItem.PerformClick()
            Assert.Equal(0, form.lvBleCommands.Items.Count)
            Assert.Equal(0, form.lvLeds.Items.Count + form.lvColorLeds.Items.Count)
            Assert.Equal("BLE Editor", form.Text)
            Assert.True(form.SaveAsToolStripMenuItem.Enabled)

            form.cbCommand.SelectedItem = "02 - Change 1 LED"
            form.btnAddNew.PerformClick()
            ' Saving reads the parameters from the list view text, so editing subitems directly is
            ' enough.
            form.lvBleCommands.Items(0).SubItems(2).Text = "4"
            form.lvBleCommands.Items(0).SubItems(3).Text = "60"
            form.SaveBleFile(sSaved)
            ' After saving, the form's title names the saved file.
            Assert.Contains(Path.GetFileName(sSaved), form.Text)
        End Using
        Using form As BLEEditorForm = ShowForm()
            form.LoadBleFile(sSaved)
            Assert.Equal({"1", "02 - Change 1 LED", "4", "60"}, RowTexts(form, 0))
        End Using
    End Sub

    <Fact>
    Public Sub SaveAsThenSaveWriteWhatOpenReads()
        ' The {1} row has no parameters and {5, 3, 2} has two, so the file mixes rows of zero to
        ' six parameters.
        Dim sPath As String = WriteBle(7, {2, 5, 100}, {6, 1, 255, 0, 0, 300, 0}, {1}, {5, 3, 2})
        Dim sSaved As String = Path.ChangeExtension(sPath, ".copy.ble")
        Using form As BLEEditorForm = ShowForm()
            form.LoadBleFile(sPath)
            form.SaveBleFile(sSaved)
            ' Identical bytes show that saving writes the version word and then every row's ID and
            ' parameters, with nothing added.
            Assert.Equal(File.ReadAllBytes(sPath), File.ReadAllBytes(sSaved))

            ' Subitem 3 of the 06 row holds the value after the LED ID, 255 before this edit.
            form.lvBleCommands.Items(1).SubItems(3).Text = "128"
            ' Save writes to the path of the last save, sSaved, as the reopen below shows.
            form.SaveToolStripMenuItem.PerformClick()
        End Using
        Using form As BLEEditorForm = ShowForm()
            form.LoadBleFile(sSaved)
            Assert.Equal({"2", "06 - Color fade", "1", "128", "0", "0", "300", "0"}, RowTexts(form, 1))
            Assert.Equal(4, form.lvBleCommands.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub EmptyParameterIsNotWritten()
        Dim sPath As String = WriteBle(1, {3, 100})
        Using form As BLEEditorForm = ShowForm()
            form.LoadBleFile(sPath)
            ' Blink needs three values, but row 0 carries only 100, so two parameters are empty.
            form.cbCommand.SelectedItem = "04 - Blink"
            Dim nShown As Integer = AnswerMessageBoxes(Sub() form.SaveToolStripMenuItem.PerformClick())
            Assert.Equal(1, nShown)
        End Using
        ' One message box is shown, and the file still matches a fresh copy of the original script
        ' byte for byte.
        Assert.Equal(File.ReadAllBytes(WriteBle(1, {3, 100})), File.ReadAllBytes(sPath))
    End Sub

End Class

Public Class RowEditingTests

    <Fact>
    Public Sub EditedParameterLandsInRowAndSurvivesSelection()
        Dim sPath As String = WriteBle(1, {4, 7, 40, 300}, {3, 200})
        Using form As BLEEditorForm = ShowForm()
            form.LoadBleFile(sPath)
            ' Typing in a parameter box writes straight into the selected row's subitem.
            form.tbP2.Text = "75"
            Assert.Equal({"1", "04 - Blink", "7", "75", "300"}, RowTexts(form, 0))
            ' Selecting another row loads its values without writing them over row 0.
            SelectRow(form, 1)
            Assert.Equal("200", form.tbP1.Text)
            Assert.Equal({"1", "04 - Blink", "7", "75", "300"}, RowTexts(form, 0))
            ' Delete All also clears and disables the editor and disables Delete.
            form.btnDeleteAll.PerformClick()
            Assert.Equal(0, form.lvBleCommands.Items.Count)
            Assert.Equal("", form.tbP1.Text)
            Assert.False(form.tbP1.Enabled OrElse form.btnDelete.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub CheckedSkeepCommandsSetRepeatLines()
        ' Row 2 is command 5 with parameters 0 and 2; selecting it lists 2 rows in
        ' lvSkeepCommands.
        Dim sPath As String = WriteBle(1, {2, 5, 100}, {3, 200}, {5, 0, 2})
        Using form As BLEEditorForm = ShowForm()
            form.LoadBleFile(sPath)
            SelectRow(form, 2)
            Assert.Equal(2, form.lvSkeepCommands.Items.Count)
            ' Checking the first entry sets row 2's first parameter to 3, and checking both sets
            ' it to 5.
            form.lvSkeepCommands.Items(0).Checked = True
            Assert.Equal("3", RowTexts(form, 2)(2))
            form.lvSkeepCommands.Items(1).Checked = True
            Assert.Equal("5", RowTexts(form, 2)(2))
        End Using
    End Sub

    <Fact>
    Public Sub ColorSetsRgbParameters()
        Dim sPath As String = WriteBle(1, {7, 1, 0, 0, 0})
        Using form As BLEEditorForm = ShowForm()
            form.LoadBleFile(sPath)
            Assert.True(form.btnColor.Enabled)
            ' The R, G and B values go into parameters 2 to 4, and the LED ID 1 is kept.
            form.SetColorParams(Color.FromArgb(10, 20, 30))
            Assert.Equal({"1", "07 - Fade all color IC", "1", "10", "20", "30"}, RowTexts(form, 0))
        End Using
    End Sub

    <Fact>
    Public Sub MoveUpAndDownStopAtTheEnds()
        Dim sPath As String = WriteBle(1, {3, 100}, {3, 200}, {3, 300})
        Using form As BLEEditorForm = ShowForm()
            form.LoadBleFile(sPath)
            ' Move Up on the first row, which is selected after loading, leaves the order as it
            ' was.
            form.btnMoveUp.PerformClick()
            Assert.Equal("100", RowTexts(form, 0)(2))
            ' Move Down swaps rows 0 and 1, renumbers them, and keeps the moved row selected with
            ' its value in the editor.
            form.btnMoveDown.PerformClick()
            Assert.Equal({"1", "03 - Wait", "200"}, RowTexts(form, 0))
            Assert.Equal({"2", "03 - Wait", "100"}, RowTexts(form, 1))
            Assert.True(form.lvBleCommands.Items(1).Selected)
            Assert.Equal("100", form.tbP1.Text)
            ' The first click brings the row to index 2, and the second changes nothing at the
            ' end.
            form.btnMoveDown.PerformClick()
            form.btnMoveDown.PerformClick()
            Assert.Equal({"3", "03 - Wait", "100"}, RowTexts(form, 2))
            Assert.True(form.lvBleCommands.Items(2).Selected)
        End Using
    End Sub

    <Fact>
    Public Sub CopyThenPasteInsertsBeforeSelectedRow()
        Dim sPath As String = WriteBle(1, {4, 7, 40, 300}, {3, 200})
        Using form As BLEEditorForm = ShowForm()
            form.LoadBleFile(sPath)
            ' Copy takes the selected row 0; Paste puts the copy at the selected index 1, pushing
            ' Wait to row 3, and the copy keeps its Tag.
            form.CopyToolStripMenuItem.PerformClick()
            SelectRow(form, 1)
            form.PasteToolStripMenuItem.PerformClick()
            Assert.Equal(3, form.lvBleCommands.Items.Count)
            Assert.Equal({"2", "04 - Blink", "7", "40", "300"}, RowTexts(form, 1))
            Assert.Equal(4, form.lvBleCommands.Items(1).Tag)
            Assert.Equal({"3", "03 - Wait", "200"}, RowTexts(form, 2))
        End Using
    End Sub

End Class

Public Class ModelAndPlayTests

    ''' <summary>
    ''' All test classes run in one collection because of the CollectionPerAssembly attribute, so
    ''' tests that rewrite this shared file never run at the same time.
    ''' </summary>
    Private Shared ReadOnly sModels As String = Path.Combine(Application.StartupPath, "ModelsDb.xml")

    Private Shared Function CountOf(ByVal sText As String, ByVal sPart As String) As Integer
        ' Counts non-overlapping matches from the length removed; for example "abab" with "ab"
        ' gives (4 − 0) \ 2 = 2.
        Return (sText.Length - sText.Replace(sPart, "").Length) \ sPart.Length
    End Function

    <Fact>
    Public Sub ChosenModelFillsLedBoxes()
        ' The model sets Display to 5, JoyBar mode 2 with 3 and 4, SoftBar to 6, and keyboard mode
        ' 3 with 8.
        File.WriteAllText(sModels, "<Models><Model Name=""M""><Display>5</Display><JoyBarMode Mode=""2""><p1>3</p1><p2>4</p2></JoyBarMode>" &
            "<SoftBar>6</SoftBar><ColorMusic /><BackLines /><SoftKeys /><KeyBoardMode Mode=""3""><p1>8</p1><p2 /></KeyBoardMode>" &
            "<ColorLeft>1</ColorLeft><ColorRight>2</ColorRight></Model></Models>")
        Using form As BLEEditorForm = ShowForm()
            form.LoadBleFile(WriteBle(1, {2, 5, 100}))
            form.cmbModel.SelectedItem = "M"
            Assert.Equal({"5", "3", "4", "6", "8"}, {form.tbDisplayLedId.Text, form.tbJoyBarTopLedId.Text, form.tbJoyBarBottomLedId.Text, form.tbSoftBarLedId.Text, form.tbM3OneLedId.Text})
            Assert.True(form.cbJoyBarMode2.Checked AndAlso form.cbKeyboardMode3.Checked)
            ' Boxes that belong to modes not chosen are disabled.
            Assert.False(form.tbJoyBarOneLedId.Enabled OrElse form.tbM1TopLedId.Enabled)
            ' LED 5 in lvLeds is named after the model part mapped to it.
            Assert.Equal("Display", form.lvLeds.Items(0).SubItems(1).Text)
        End Using
    End Sub

    <Fact>
    Public Sub NewModelEditedAndSavedComesBackAfterRestart()
        File.Delete(sModels)
        Using form As BLEEditorForm = ShowForm()
            ' An empty name adds no model, and a new model starts with colour LED IDs 1 and 2.
            form.AddNewModel("")
            Assert.Equal(0, form.cmbModel.Items.Count)
            form.AddNewModel("Phone A")
            Assert.Equal("Phone A", form.cmbModel.Text)
            Assert.Equal({"1", "2"}, {form.tbColorLeftLedId.Text, form.tbColorRightLedId.Text})
            form.tbDisplayLedId.Text = "9"
            form.cbJoyBarMode2.Checked = True
            form.tbJoyBarTopLedId.Text = "3"
            ' The ampersand needs escaping in XML, and the reload below shows it comes back
            ' unchanged.
            form.tbSoftBarLedId.Text = "6 & 7"
            form.btnSaveConfig.PerformClick()
        End Using
        Using form As BLEEditorForm = ShowForm()
            Assert.Equal({"Phone A"}, form.cmbModel.Items.Cast(Of String))
            form.cmbModel.SelectedIndex = 0
            Assert.Equal({"9", "3", "6 & 7"}, {form.tbDisplayLedId.Text, form.tbJoyBarTopLedId.Text, form.tbSoftBarLedId.Text})
            Assert.True(form.cbJoyBarMode2.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub AllOnAndAllOffLightAndDarkenEveryLed()
        Using form As BLEEditorForm = ShowForm()
            form.btnSet.PerformClick()
            ' All on shows as alpha 0 and all off as alpha 255 on the sampled LED buttons.
            Assert.Equal({0, 0, 0}, {form.btnDisplay.BackColor.A, form.b12.BackColor.A, form.bSR4.BackColor.A})
            form.btnReset.PerformClick()
            Assert.Equal({255, 255, 255}, {form.btnDisplay.BackColor.A, form.b12.BackColor.A, form.bSR4.BackColor.A})
        End Using
    End Sub

    <Fact>
    Public Sub PlayLightsTheMappedLeds()
        File.Delete(sModels)
        Using form As BLEEditorForm = ShowForm()
            form.LoadBleFile(WriteBle(1, {2, 5, 100}, {4, 6, 50, 100}, {6, 1, 255, 0, 0, 100, 0}))
            form.AddNewModel("Phone A")
            form.tbDisplayLedId.Text = "5"
            form.tbSoftBarLedId.Text = "6"
            ' Play returns only when the script has finished, so the assertions see the final
            ' state and the buttons set back for the next play.
            form.btnPlay.PerformClick()
            Assert.Equal(0, form.btnDisplay.BackColor.A)
            ' The 02 value 100 on LED 5 ends at alpha 0, while LED 6, blinked at 50, ends between
            ' 100 and 160.
            Assert.InRange(CInt(form.btnSoftKeysBar.BackColor.A), 100, 160)
            Assert.Equal(Color.FromArgb(255, 0, 0).ToArgb(), form.btnColorLeft.BackColor.ToArgb())
            Assert.Contains("06 - Color fade ( Color LED ID = 1 ; R = 255", form.rtbLog.Text)
            Assert.False(form.btnStop.Enabled)
            Assert.True(form.btnPlay.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub RepeatPlaysItsBlockAgainUnlessSkeeped()
        File.Delete(sModels)
        Using form As BLEEditorForm = ShowForm()
            form.LoadBleFile(WriteBle(1, {2, 5, 100}, {3, 10}, {5, 3, 1}))
            form.AddNewModel("Phone A")
            form.btnPlay.PerformClick()
            Assert.Equal(1, CountOf(form.rtbLog.Text, "03 - Wait ( Time ms = 10 )"))

            form.btnClearLog.PerformClick()
            ' With the box checked (its default here) the Wait runs once; unchecked, the block
            ' runs twice while 02 before it still logs once.
            form.chbSkeepRepeat.Checked = False
            form.btnPlay.PerformClick()
            Assert.Equal(2, CountOf(form.rtbLog.Text, "03 - Wait ( Time ms = 10 )"))
            Assert.Equal(1, CountOf(form.rtbLog.Text, "02 - Change 1 LED"))

            ' The first repeat (4, 3) logs "Wrong Skeep Count", while the second repeat (8, 1)
            ' replays the 20 ms Wait.
            form.LoadBleFile(WriteBle(1, {2, 5, 100}, {3, 10}, {5, 4, 3}, {3, 20}, {5, 8, 1}))
            form.btnClearLog.PerformClick()
            form.btnPlay.PerformClick()
            Assert.Equal(1, CountOf(form.rtbLog.Text, "Wrong Skeep Count"))
            Assert.Equal(1, CountOf(form.rtbLog.Text, "03 - Wait ( Time ms = 10 )"))
            Assert.Equal(2, CountOf(form.rtbLog.Text, "03 - Wait ( Time ms = 20 )"))
        End Using
    End Sub

    <Fact>
    Public Sub StopDuringLastCommandLeavesNextPlayWhole()
        File.Delete(sModels)
        Using form As BLEEditorForm = ShowForm()
            form.LoadBleFile(WriteBle(1, {3, 300}))
            form.AddNewModel("Phone A")
            Using timer As New Timer With {.Interval = 50}
                AddHandler timer.Tick, Sub()
                                           ' The timer stops itself on its first tick, so Stop is
                                           ' clicked once, about 50 ms into the 300 ms Wait; this
                                           ' only works because Play pumps messages while it
                                           ' waits.
                                           timer.Stop()
                                           form.btnStop.PerformClick()
                                       End Sub
                timer.Start()
                form.btnPlay.PerformClick()
            End Using
            form.btnClearLog.PerformClick()
            form.btnPlay.PerformClick()
            ' A single logged Wait shows the stopped run left nothing that skips or repeats
            ' commands on the next play.
            Assert.Equal(1, CountOf(form.rtbLog.Text, "03 - Wait ( Time ms = 300 )"))
        End Using
    End Sub

    <Fact>
    Public Sub FadesEndOnTheirTargets()
        File.Delete(sModels)
        Using form As BLEEditorForm = ShowForm()
            form.LoadBleFile(WriteBle(1, {7, 2, 0, 128, 0}, {6, 2, 200, 128, 0, 100, 0}, {4, 5, 40, 0}, {6, 1, 0, 0, 255, 0, 0}))
            form.AddNewModel("Phone A")
            form.tbDisplayLedId.Text = "5"
            form.btnPlay.PerformClick()
            ' The right colour LED fades from 0, 128, 0 to exactly 200, 128, 0.
            Assert.Equal(Color.FromArgb(200, 128, 0).ToArgb(), form.btnColorRight.BackColor.ToArgb())
            ' Blink value 40 on the display ends at alpha 153, and the zero-time fade on the left
            ' colour LED still reaches pure blue.
            Assert.Equal(153, CInt(form.btnDisplay.BackColor.A))
            Assert.Equal(Color.FromArgb(0, 0, 255).ToArgb(), form.btnColorLeft.BackColor.ToArgb())
        End Using
    End Sub

End Class
