' Keeps the per-model LED settings held in an XmlDocument in step with the form's controls.
' LoadModel finds the model's element, stores each XML element or Mode attribute in a control's
' Tag and fills the text boxes from them. From then on every TextChanged handler writes its box's
' text back into its Tagged element through setXmlNodes, and each mode check box writes its number
' into a Mode attribute it shares with its sibling boxes. bLoad_ stops that write-back while
' LoadModel fills boxes it must leave empty. The rest copies and pastes command rows through
' arrCopy_, raises a stop flag, and keeps skip-command check marks a contiguous prefix while
' summing them into tbP1.
Imports System.Xml

Partial Public Class BLEEditorForm
    Inherits System.Windows.Forms.Form

    Private Sub LoadModel(ByVal sModel As String)
        ' A Nothing or empty model name returns before any control is touched, so the form keeps
        ' showing the previously loaded model.
        If IsNothing(sModel) OrElse sModel.Length <= 0 Then Return

        cmbModel.Text = sModel
        Dim xmlElement_ As XmlElement
        Dim xmlNodeModels_ As XmlElement
        Dim xmlNode_ As XmlElement
        ' The whole configuration document is kept in btnAddNewModel's Tag; this implicit cast
        ' expects an XmlDocument there.
        Dim xmlDoc_ As XmlDocument = btnAddNewModel.Tag

        ' Item returns only a direct child element named Models, so the document element itself
        ' must be Models; the model element is then looked up under it by sModel.
        xmlNodeModels_ = xmlDoc_.Item("Models")
        xmlNode_ = GetChNodeByName(xmlNodeModels_, sModel)

        Dim xmlElementDisplay_ As XmlElement
        Dim xmlElementBackLines_ As XmlElement
        Dim xmlElementColorMusic_ As XmlElement
        Dim xmlElementColorLeft_ As XmlElement
        Dim xmlElementColorRight_ As XmlElement
        Dim xmlElementJoyBarMode_ As XmlElement
        Dim xmlElementP1_ As XmlElement
        Dim xmlElementP2_ As XmlElement
        Dim xmlElementKeyBoardMode_ As XmlElement

        Dim sJoyBarMode_ As String
        Dim sKeyboardMode_ As String

        ' Each named child (Display, JoyBarMode with its Mode attribute and p1/p2, SoftBar and the
        ' rest) must exist under the model element, because Item returns Nothing for a missing one
        ' and the InnerText read that follows would throw.
        xmlElementDisplay_ = xmlNode_.Item("Display")
        tbDisplayLedId.Tag = xmlElementDisplay_
        tbDisplayLedId.Text = xmlElementDisplay_.InnerText

        xmlElementJoyBarMode_ = xmlNode_.Item("JoyBarMode")
        sJoyBarMode_ = xmlElementJoyBarMode_.Attributes("Mode").Value
        ' Both joystick mode boxes hold the same XmlAttribute object, so whichever box is checked
        ' writes its number into the one Mode attribute.
        cbJoyBarMode1.Tag = xmlElementJoyBarMode_.Attributes("Mode")
        cbJoyBarMode2.Tag = xmlElementJoyBarMode_.Attributes("Mode")

        xmlElementP1_ = xmlElementJoyBarMode_.Item("p1")
        xmlElementP2_ = xmlElementJoyBarMode_.Item("p2")

        ' The handlers are detached so that setting Checked below does not run them; they would
        ' rewrite Mode and clear text boxes while loading.
        RemoveHandler cbJoyBarMode1.CheckedChanged, AddressOf cbJoyBarMode1_CheckedChanged
        RemoveHandler cbJoyBarMode2.CheckedChanged, AddressOf cbJoyBarMode2_CheckedChanged

        ' With bLoad_ True, setXmlNodes returns at once. In mode 1 this stops the cleared
        ' tbJoyBarTopLedId, which is tagged with p1, from writing an empty string into p1 just
        ' after tbJoyBarOneLedId showed p1's value.
        bLoad_ = True

        ' Both modes' boxes are tied to the shared p1/p2 elements, so a box keeps its element
        ' when the mode is switched after loading.
        tbJoyBarOneLedId.Tag = xmlElementP1_
        tbJoyBarTopLedId.Tag = xmlElementP1_
        tbJoyBarBottomLedId.Tag = xmlElementP2_

        ' A Mode value other than "1" or "2" matches neither branch, so the check boxes and
        ' joystick text boxes keep their states from the previous model while their Tags already
        ' point at the new one.
        If sJoyBarMode_.Equals("1") Then

            cbJoyBarMode1.Checked = True
            cbJoyBarMode2.Checked = False

            tbJoyBarOneLedId.Enabled = True
            tbJoyBarOneLedId.Text = xmlElementP1_.InnerText

            tbJoyBarTopLedId.Enabled = False
            tbJoyBarTopLedId.Text = ""

            tbJoyBarBottomLedId.Enabled = False
            tbJoyBarBottomLedId.Text = ""
        End If

        If sJoyBarMode_.Equals("2") Then

            cbJoyBarMode2.Checked = True
            cbJoyBarMode1.Checked = False

            ' Mode 2 shows p1 in the top box and p2 in the bottom box; mode 1 shows only p1, in
            ' the single box.
            tbJoyBarTopLedId.Text = xmlElementP1_.InnerText

            tbJoyBarBottomLedId.Text = xmlElementP2_.InnerText

            tbJoyBarTopLedId.Enabled = True
            tbJoyBarBottomLedId.Enabled = True

            tbJoyBarOneLedId.Enabled = False
            tbJoyBarOneLedId.Text = ""
        End If

        AddHandler cbJoyBarMode1.CheckedChanged, AddressOf cbJoyBarMode1_CheckedChanged
        AddHandler cbJoyBarMode2.CheckedChanged, AddressOf cbJoyBarMode2_CheckedChanged

        ' xmlElement_ is reused for SoftBar and later SoftKeys because each Tag already holds its
        ' own reference.
        xmlElement_ = xmlNode_.Item("SoftBar")
        tbSoftBarLedId.Tag = xmlElement_
        tbSoftBarLedId.Text = xmlElement_.InnerText

        xmlElementColorMusic_ = xmlNode_.Item("ColorMusic")
        tbColorMusicLedId.Tag = xmlElementColorMusic_
        tbColorMusicLedId.Text = xmlElementColorMusic_.InnerText

        xmlElementBackLines_ = xmlNode_.Item("BackLines")
        tbBackLinesLedId.Tag = xmlElementBackLines_
        tbBackLinesLedId.Text = xmlElementBackLines_.InnerText

        xmlElement_ = xmlNode_.Item("SoftKeys")
        tbSoftKeysLedId.Tag = xmlElement_
        tbSoftKeysLedId.Text = xmlElement_.InnerText

        ' bLoad_ is still True from the joystick section, so filling SoftBar, ColorMusic,
        ' BackLines and SoftKeys above wrote nothing back.
        xmlElementKeyBoardMode_ = xmlNode_.Item("KeyBoardMode")

        cbKeyboardMode1.Tag = xmlElementKeyBoardMode_.Attributes("Mode")
        cbKeyboardMode2.Tag = xmlElementKeyBoardMode_.Attributes("Mode")
        cbKeyboardMode3.Tag = xmlElementKeyBoardMode_.Attributes("Mode")

        ' These locals now point at the keyboard mode's p1/p2; the joystick boxes keep the
        ' references they were already given.
        xmlElementP1_ = xmlElementKeyBoardMode_.Item("p1")
        xmlElementP2_ = xmlElementKeyBoardMode_.Item("p2")

        ' Mode 1's top box, mode 2's left box and mode 3's single box all share p1, and mode 1's
        ' bottom and mode 2's right share p2, so whichever mode is active edits the same two
        ' elements.
        tbM1TopLedId.Tag = xmlElementP1_
        tbM1BottomLedId.Tag = xmlElementP2_

        tbM2LeftLedId.Tag = xmlElementP1_
        tbM2RightLedId.Tag = xmlElementP2_

        tbM3OneLedId.Tag = xmlElementP1_

        RemoveHandler cbKeyboardMode1.CheckedChanged, AddressOf cbKeyboardMode1_CheckedChanged
        RemoveHandler cbKeyboardMode2.CheckedChanged, AddressOf cbKeyboardMode2_CheckedChanged
        RemoveHandler cbKeyboardMode3.CheckedChanged, AddressOf cbKeyboardMode3_CheckedChanged
        bLoad_ = True

        sKeyboardMode_ = xmlElementKeyBoardMode_.Attributes("Mode").Value

        ' Keyboard mode uses the same pattern as the joystick: the active mode's boxes are filled
        ' from p1/p2 and enabled, the other boxes are emptied and disabled, and all of it happens
        ' while bLoad_ blocks write-back.
        If sKeyboardMode_ = "1" Then

            tbM2LeftLedId.Text = ""
            tbM2RightLedId.Text = ""
            tbM3OneLedId.Text = ""

            tbM1TopLedId.Text = xmlElementP1_.InnerText
            tbM1BottomLedId.Text = xmlElementP2_.InnerText

            tbM1TopLedId.Enabled = True
            tbM1BottomLedId.Enabled = True
            tbM2LeftLedId.Enabled = False
            tbM2RightLedId.Enabled = False
            tbM3OneLedId.Enabled = False

            cbKeyboardMode1.Checked = True
            cbKeyboardMode2.Checked = False
            cbKeyboardMode3.Checked = False
        End If

        If sKeyboardMode_ = "2" Then

            tbM1TopLedId.Text = ""
            tbM1BottomLedId.Text = ""
            tbM3OneLedId.Text = ""

            tbM2LeftLedId.Text = xmlElementP1_.InnerText
            tbM2RightLedId.Text = xmlElementP2_.InnerText

            tbM2LeftLedId.Enabled = True
            tbM2RightLedId.Enabled = True
            tbM3OneLedId.Enabled = False

            tbM1TopLedId.Enabled = False
            tbM1BottomLedId.Enabled = False

            cbKeyboardMode2.Checked = True
            cbKeyboardMode1.Checked = False
            cbKeyboardMode3.Checked = False
        End If

        If sKeyboardMode_ = "3" Then

            tbM2LeftLedId.Text = ""
            tbM2RightLedId.Text = ""
            tbM1TopLedId.Text = ""
            tbM1BottomLedId.Text = ""

            tbM3OneLedId.Text = xmlElementP1_.InnerText
            tbM3OneLedId.Enabled = True

            tbM1TopLedId.Enabled = False
            tbM1BottomLedId.Enabled = False
            tbM2LeftLedId.Enabled = False
            tbM2RightLedId.Enabled = False

            cbKeyboardMode3.Checked = True
            cbKeyboardMode1.Checked = False
            cbKeyboardMode2.Checked = False
        End If

        ' bLoad_ is cleared before the handlers return, so the ColorLeft and ColorRight boxes
        ' filled below do run setXmlNodes; because each Tag is set before its Text, they write
        ' back the same text they just read.
        bLoad_ = False
        AddHandler cbKeyboardMode1.CheckedChanged, AddressOf cbKeyboardMode1_CheckedChanged
        AddHandler cbKeyboardMode2.CheckedChanged, AddressOf cbKeyboardMode2_CheckedChanged
        AddHandler cbKeyboardMode3.CheckedChanged, AddressOf cbKeyboardMode3_CheckedChanged

        xmlElementColorLeft_ = xmlNode_.Item("ColorLeft")
        tbColorLeftLedId.Tag = xmlElementColorLeft_
        tbColorLeftLedId.Text = xmlElementColorLeft_.InnerText

        xmlElementColorRight_ = xmlNode_.Item("ColorRight")
        tbColorRightLedId.Tag = xmlElementColorRight_
        tbColorRightLedId.Text = xmlElementColorRight_.InnerText

        ' Each LED row's description column is refreshed by looking up the row's own text as an
        ' ID. Any exception, such as a row with no second sub-item, ends the loop silently and
        ' leaves the remaining rows as they were.
        Try
            Dim iCounter As Integer
            Dim litem As ListViewItem

            For iCounter = 0 To lvLeds.Items.Count - 1
                litem = lvLeds.Items.Item(iCounter)
                litem.SubItems.Item(1).Text = GetLedDescriptionByID(litem.Text)
            Next
        Catch ex As Exception

        End Try
        ' Color LED rows are refreshed the same way through GetColorLedDescriptionByID, also
        ' stopping silently at the first failure.
        Try
            Dim iCounter As Integer
            Dim litem As ListViewItem

            For iCounter = 0 To lvColorLeds.Items.Count - 1
                litem = lvColorLeds.Items.Item(iCounter)
                litem.SubItems.Item(1).Text = GetColorLedDescriptionByID(litem.Text)
            Next
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Only the box that becomes checked acts; unchecking the other boxes below re-enters their
    ''' handlers, which return at once. While LoadModel sets Checked, these handlers are detached.
    ''' </summary>
    Private Sub cbKeyboardMode1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbKeyboardMode1.CheckedChanged
        If Not cbKeyboardMode1.Checked Then Return
        Dim xmlAttribute_ As XmlAttribute
        xmlAttribute_ = cbKeyboardMode1.Tag
        ' Before any model is loaded the Tag is Nothing, so the box can be checked without
        ' anything else changing.
        If IsNothing(xmlAttribute_) Then Return
        xmlAttribute_.Value = "1"
        tbM1TopLedId.Enabled = True
        tbM1BottomLedId.Enabled = True

        tbM2LeftLedId.Enabled = False
        tbM2RightLedId.Enabled = False
        tbM3OneLedId.Enabled = False

        cbKeyboardMode2.Checked = False
        cbKeyboardMode3.Checked = False

        ' A box that held text raises TextChanged when cleared, and setXmlNodes then writes the
        ' empty string into the p1/p2 element that box is tagged with.
        tbM2LeftLedId.Text = ""
        tbM2RightLedId.Text = ""
        tbM3OneLedId.Text = ""
    End Sub
    ''' <summary>
    ''' Same steps as mode 1, writing "2" into Mode and enabling the left/right pair.
    ''' </summary>
    Private Sub cbKeyboardMode2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbKeyboardMode2.CheckedChanged
        If Not cbKeyboardMode2.Checked Then Return
        Dim xmlAttribute_ As XmlAttribute
        xmlAttribute_ = cbKeyboardMode2.Tag
        If IsNothing(xmlAttribute_) Then Return
        xmlAttribute_.Value = "2"
        tbM2LeftLedId.Enabled = True
        tbM2RightLedId.Enabled = True
        tbM3OneLedId.Enabled = False

        tbM1TopLedId.Enabled = False
        tbM1BottomLedId.Enabled = False

        cbKeyboardMode1.Checked = False
        cbKeyboardMode3.Checked = False

        tbM1TopLedId.Text = ""
        tbM1BottomLedId.Text = ""
        tbM3OneLedId.Text = ""

    End Sub
    ''' <summary>
    ''' Same steps again for "3", leaving only the single p1 box enabled.
    ''' </summary>
    Private Sub cbKeyboardMode3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbKeyboardMode3.CheckedChanged
        If Not cbKeyboardMode3.Checked Then Return
        Dim xmlAttribute_ As XmlAttribute
        xmlAttribute_ = cbKeyboardMode3.Tag
        If IsNothing(xmlAttribute_) Then Return
        xmlAttribute_.Value = "3"
        tbM3OneLedId.Enabled = True

        tbM1TopLedId.Enabled = False
        tbM1BottomLedId.Enabled = False
        tbM2LeftLedId.Enabled = False
        tbM2RightLedId.Enabled = False

        cbKeyboardMode1.Checked = False
        cbKeyboardMode2.Checked = False

        tbM2LeftLedId.Text = ""
        tbM2RightLedId.Text = ""
        tbM1TopLedId.Text = ""
        tbM1BottomLedId.Text = ""

    End Sub

    ''' <summary>
    ''' Called by every LED text box's TextChanged. sender is late-bound, so its Tag must be an
    ''' XmlElement or Nothing; Nothing means LoadModel has not tagged the box yet, and nothing is
    ''' written.
    ''' </summary>
    Private Sub setXmlNodes(ByVal sender As Object)
        If bLoad_ Then Return

        Dim xmlElement_ As XmlElement

        xmlElement_ = sender.Tag

        If IsNothing(xmlElement_) Then Return

        ' An edit replaces the element's whole content with the box's text, and an empty box
        ' leaves the element empty.
        xmlElement_.InnerText = sender.Text

    End Sub

    Private Sub tbJoyBarOneLedId_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbJoyBarOneLedId.TextChanged
        setXmlNodes(sender)
    End Sub

    Private Sub tbJoyBarTopLedId_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbJoyBarTopLedId.TextChanged
        setXmlNodes(sender)
    End Sub

    Private Sub tbJoyBarBottomLedId_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbJoyBarBottomLedId.TextChanged
        setXmlNodes(sender)
    End Sub

    Private Sub tbDisplayLedId_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbDisplayLedId.TextChanged
        setXmlNodes(sender)
    End Sub

    Private Sub tbJoyBarLedId_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        setXmlNodes(sender)
    End Sub
    Private Sub tbSoftBarLedId_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbSoftBarLedId.TextChanged
        setXmlNodes(sender)
    End Sub
    Private Sub tbColorMusicLedId_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbColorMusicLedId.TextChanged
        setXmlNodes(sender)
    End Sub
    Private Sub tbBackLinesLedId_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbBackLinesLedId.TextChanged
        setXmlNodes(sender)
    End Sub
    Private Sub tbSoftKeysLedId_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbSoftKeysLedId.TextChanged
        setXmlNodes(sender)
    End Sub
    Private Sub tbM1TopLedId_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbM1TopLedId.TextChanged
        setXmlNodes(sender)
    End Sub
    Private Sub tbM1BottomLedId_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbM1BottomLedId.TextChanged
        setXmlNodes(sender)
    End Sub
    Private Sub tbM2LeftLedId_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbM2LeftLedId.TextChanged
        setXmlNodes(sender)
    End Sub
    Private Sub tbM2RightLedId_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbM2RightLedId.TextChanged
        setXmlNodes(sender)
    End Sub
    Private Sub tbM3OneLedId_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbM3OneLedId.TextChanged
        setXmlNodes(sender)
    End Sub
    Private Sub tbColorLeftLedId_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbColorLeftLedId.TextChanged
        setXmlNodes(sender)
    End Sub
    Private Sub tbColorRightLedId_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbColorRightLedId.TextChanged
        setXmlNodes(sender)
    End Sub


    ''' <summary>
    ''' Joystick mode 1 writes "1" into the shared Mode attribute, enables only the single box and
    ''' clears the top/bottom boxes, whose TextChanged handlers then write into p1 and p2.
    ''' </summary>
    Private Sub cbJoyBarMode1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbJoyBarMode1.CheckedChanged
        If Not cbJoyBarMode1.Checked Then Return
        Dim xmlAttribute_ As XmlAttribute
        xmlAttribute_ = cbJoyBarMode1.Tag
        If IsNothing(xmlAttribute_) Then Return
        xmlAttribute_.Value = "1"
        tbJoyBarOneLedId.Enabled = True
        tbJoyBarTopLedId.Enabled = False
        tbJoyBarBottomLedId.Enabled = False
        cbJoyBarMode2.Checked = False

        tbJoyBarTopLedId.Text = ""
        tbJoyBarBottomLedId.Text = ""
    End Sub
    ''' <summary>
    ''' Mode 2 clears only the single box, which is tagged with p1; the top box shares p1, so it can
    ''' rewrite that element when it is next edited.
    ''' </summary>
    Private Sub cbJoyBarMode2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbJoyBarMode2.CheckedChanged
        If Not cbJoyBarMode2.Checked Then Return
        Dim xmlAttribute_ As XmlAttribute
        xmlAttribute_ = cbJoyBarMode2.Tag
        If IsNothing(xmlAttribute_) Then Return
        xmlAttribute_.Value = "2"
        tbJoyBarTopLedId.Enabled = True
        tbJoyBarBottomLedId.Enabled = True
        tbJoyBarOneLedId.Enabled = False
        cbJoyBarMode1.Checked = False

        tbJoyBarOneLedId.Text = ""
    End Sub


    Private Sub btnClearLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearLog.Click
        rtbLog.Text = ""
    End Sub


    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click, btnDelete.Click
        DeleteItem()
    End Sub
    Private Sub InsertNewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertNewToolStripMenuItem.Click, btnInsert.Click
        InsertItem()
    End Sub
    Private Sub AddNewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddNewToolStripMenuItem.Click, btnAddNew.Click
        AddItem()
    End Sub

    ''' <summary>
    ''' arrCopy_ gets the row's Tag in slot 0, sub-item 1's text in slot 1 and the remaining
    ''' sub-items from slot 2 on. The row-number text in sub-item 0 is left out because pasted rows
    ''' are renumbered. For a row "3", "Cmd", "a", "b" this gives Tag, "Cmd", "a", "b".
    ''' </summary>
    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        Dim litem As ListViewItem
        Dim iCounter As Integer

        Try
            ' With no row selected, Item(0) throws, the Catch swallows it and any earlier copy in
            ' arrCopy_ stays ready to paste.
            litem = lvBleCommands.SelectedItems.Item(0)

            If IsNothing(litem) Then Return

            If arrCopy_.Count > 0 Then arrCopy_.Clear()

            arrCopy_.Add(litem.Tag)
            arrCopy_.Add(litem.SubItems.Item(1).Text)

            For iCounter = 2 To litem.SubItems.Count - 1
                arrCopy_.Add(litem.SubItems.Item(iCounter).Text)
            Next


        Catch ex As Exception

        End Try
    End Sub
    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click
        Dim litem As ListViewItem
        Dim litemNew As ListViewItem
        Dim iCounter As Integer
        Dim iNr As Integer

        ' Nothing is pasted until a copy has filled arrCopy_.
        If arrCopy_.Count <= 0 Then Return

        Try
            litem = Nothing
            Try
                litem = lvBleCommands.SelectedItems.Item(0)
            Catch ex As Exception
                litem = Nothing
            End Try

            If Not IsNothing(litem) Then

                ' Inserting at the selected row's index puts the pasted row above it. Selecting
                ' index 2 (text "3") inserts the new row at 2 as "3", and the loop below renumbers
                ' the old row, now at index 3, to "4", and so on to the end.
                iCounter = litem.Index
                litemNew = lvBleCommands.Items.Insert(iCounter, (iCounter + 1).ToString)

                litemNew.SubItems.Add(arrCopy_.Item(1))

                litemNew.Tag = arrCopy_.Item(0)

                For iNr = 2 To arrCopy_.Count - 1
                    litemNew.SubItems.Add(arrCopy_.Item(iNr))
                Next

                litemNew.Selected = True
                litemNew.Focused = True
                litemNew.EnsureVisible()

                For iNr = iCounter + 1 To lvBleCommands.Items.Count - 1
                    lvBleCommands.Items.Item(iNr).Text = CStr(iNr + 1)
                Next

            Else
                ' With no selection the row is appended with a placeholder "1", and every row is
                ' then renumbered, so the appended row shows the row count.
                litemNew = lvBleCommands.Items.Add("1")

                litemNew.SubItems.Add(arrCopy_.Item(1))

                litemNew.Tag = arrCopy_.Item(0)

                For iNr = 2 To arrCopy_.Count - 1
                    litemNew.SubItems.Add(arrCopy_.Item(iNr))
                Next

                litemNew.Focused = True
                litemNew.Selected = True
                litemNew.EnsureVisible()

                For iNr = 0 To lvBleCommands.Items.Count - 1
                    lvBleCommands.Items.Item(iNr).Text = CStr(iNr + 1)
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Disabling the button blocks repeated clicks. bStop_ is set to True only here.
    ''' </summary>
    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop.Click
        btnStop.Enabled = False
        bStop_ = True
    End Sub

    ''' <summary>
    ''' Keeps the checked skip commands a contiguous run from the top. Unchecking item i also
    ''' unchecks every later item, and checking item i also checks every earlier one. With items 0
    ''' to 2 checked, checking item 4 also checks item 3; unchecking item 1 also unchecks item 2.
    ''' </summary>
    Private Sub lvSkeepCommands_ItemCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lvSkeepCommands.ItemCheck
        Dim iCounter As Integer

        If e.NewValue = CheckState.Unchecked Then
            For iCounter = e.Index To lvSkeepCommands.Items.Count - 1
                If lvSkeepCommands.Items.Item(iCounter).Checked Then
                    ' Only ItemCheck is detached here, so ItemChecked still runs for each item
                    ' unchecked in this loop and recomputes tbP1 each time.
                    RemoveHandler Me.lvSkeepCommands.ItemCheck, AddressOf Me.lvSkeepCommands_ItemCheck
                    lvSkeepCommands.Items.Item(iCounter).Checked = False
                    AddHandler Me.lvSkeepCommands.ItemCheck, AddressOf Me.lvSkeepCommands_ItemCheck
                End If
            Next
        End If

        If e.NewValue = CheckState.Checked Then
            For iCounter = 0 To e.Index - 1
                If Not lvSkeepCommands.Items.Item(iCounter).Checked Then
                    RemoveHandler Me.lvSkeepCommands.ItemCheck, AddressOf Me.lvSkeepCommands_ItemCheck
                    ' Both events are detached while earlier items are checked, and the single
                    ' ItemChecked raised for the clicked item recounts every item once the change
                    ' applies.
                    RemoveHandler Me.lvSkeepCommands.ItemChecked, AddressOf Me.lvSkeepCommands_ItemChecked
                    lvSkeepCommands.Items.Item(iCounter).Checked = True
                    AddHandler Me.lvSkeepCommands.ItemCheck, AddressOf Me.lvSkeepCommands_ItemCheck
                    AddHandler Me.lvSkeepCommands.ItemChecked, AddressOf Me.lvSkeepCommands_ItemChecked
                End If
            Next
        End If

    End Sub
    ''' <summary>
    ''' tbP1 gets one for each checked command plus that command's parameter count from
    ''' GetCommandDescriptionByID. Two checked commands with 2 and 0 parameters give 1+2+1+0 = 4.
    ''' Each row's Tag must convert to an Integer command ID, including the rows that are not
    ''' checked.
    ''' </summary>
    Private Sub lvSkeepCommands_ItemChecked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles lvSkeepCommands.ItemChecked
        Dim iCounter As Integer
        Dim iSum As Integer
        Dim litem As ListViewItem
        Dim arrDescriptions As ArrayList
        Dim arrParams As ArrayList
        Dim iIdCommand As Integer

        iSum = 0
        For iCounter = 0 To lvSkeepCommands.Items.Count - 1

            litem = lvSkeepCommands.Items.Item(iCounter)
            iIdCommand = litem.Tag

            If litem.Checked Then

                iSum = iSum + 1

                arrParams = New ArrayList
                arrDescriptions = New ArrayList
                GetCommandDescriptionByID(iIdCommand, arrParams, arrDescriptions)
                iSum = iSum + arrParams.Count

            End If
        Next
        tbP1.Text = iSum

    End Sub

End Class
