Imports System.IO
Imports System.Xml

Partial Public Class BLEEditorForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the model element under xmlModels whose Name attribute is sName, or Nothing when no
    ''' model has that name.
    ''' </summary>
    Private Function GetChNodeByName(ByVal xmlModels As XmlElement, ByVal sName As String) As XmlElement
        For Each xmlModel As XmlElement In xmlModels.ChildNodes
            If xmlModel.GetAttribute("Name").Equals(sName) Then Return xmlModel
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' The command ID of a Command combo entry such as "0F - Fade", read as hex like the catalogue.
    ''' </summary>
    Private Function GetCommandIdByText(ByVal sCommand As String) As Integer
        Return Integer.Parse(sCommand.Split(" "c)(0), Globalization.NumberStyles.HexNumber)
    End Function

    ''' <summary>
    ''' Shows the selected row in the editor and its end state on the phone picture. The row
    ''' buttons are usable only while a row is selected.
    ''' </summary>
    Private Sub lvBleCommands_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvBleCommands.SelectedIndexChanged
        Dim bSelected As Boolean = lvBleCommands.SelectedItems.Count > 0
        btnInsert.Enabled = bSelected
        btnDelete.Enabled = bSelected
        btnDeleteAll.Enabled = bSelected
        btnMoveUp.Enabled = bSelected
        btnMoveDown.Enabled = bSelected
        If Not bSelected Then
            DisableAllParamControls()
            Return
        End If

        Dim lvi As ListViewItem = lvBleCommands.SelectedItems(0)
        SetAllParams(lvi)
        ' A row whose parameters are still empty or not numbers has no end state to show yet.
        Try
            renderitem(lvi, True)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The command picked in the combo becomes the selected row's command, and SetAllParams lays
    ''' out its parameter fields.
    ''' </summary>
    Private Sub cbCommand_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbCommand.SelectedIndexChanged
        If lvBleCommands.SelectedItems.Count = 0 Then Return
        Dim lvi As ListViewItem = lvBleCommands.SelectedItems(0)
        lvi.Tag = GetCommandIdByText(cbCommand.Text)
        lvi.SubItems(1).Text = cbCommand.Text
        SetAllParams(lvi)
    End Sub

    Private Sub AddItem()
        NewItem(lvBleCommands.Items.Count)
    End Sub

    Private Sub InsertItem()
        If lvBleCommands.SelectedItems.Count = 0 Then Return
        NewItem(lvBleCommands.SelectedItems(0).Index)
    End Sub

    ''' <summary>
    ''' Puts a new row at nIndex with the command chosen in the Command combo, or the first command
    ''' when none is chosen yet, and selects it.
    ''' </summary>
    Private Sub NewItem(ByVal nIndex As Integer)
        Dim sCommand As String = cbCommand.Text
        If sCommand.Length = 0 Then
            If cbCommand.Items.Count = 0 Then Return
            sCommand = cbCommand.Items(0)
        End If

        Dim lvi As ListViewItem = lvBleCommands.Items.Insert(nIndex, "")
        lvi.Tag = GetCommandIdByText(sCommand)
        lvi.SubItems.Add(sCommand)
        SelectItem(lvi)
    End Sub

    ''' <summary>
    ''' Removes the selected row and selects the one that took its place, or the new last row.
    ''' </summary>
    Private Sub DeleteItem()
        If lvBleCommands.SelectedItems.Count = 0 Then Return
        Dim nIndex As Integer = lvBleCommands.SelectedItems(0).Index
        lvBleCommands.Items.RemoveAt(nIndex)
        nIndex = Math.Min(nIndex, lvBleCommands.Items.Count - 1)
        If nIndex < 0 Then
            SelectItem(Nothing)
        Else
            SelectItem(lvBleCommands.Items(nIndex))
        End If
    End Sub

    ''' <summary>
    ''' Numbers the rows 1 to n, then selects lvi when it is given.
    ''' </summary>
    Private Sub SelectItem(ByVal lvi As ListViewItem)
        For i As Integer = 0 To lvBleCommands.Items.Count - 1
            lvBleCommands.Items(i).Text = CStr(i + 1)
        Next
        If IsNothing(lvi) Then Return
        lvi.Focused = True
        lvi.Selected = True
        lvi.EnsureVisible()
    End Sub

    Private Sub NewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripMenuItem.Click
        lvBleCommands.Items.Clear()
        lvLeds.Items.Clear()
        lvColorLeds.Items.Clear()
        lvBleCommands_SelectedIndexChanged(lvBleCommands, EventArgs.Empty)
        sFileName = Nothing
        sFileNameShort = Nothing
        Me.Text = "BLE Editor"
        btnAddNew.Enabled = True
        SaveAsToolStripMenuItem.Enabled = True
    End Sub

    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        If IsNothing(sFileName) Then
            SaveAsToolStripMenuItem.PerformClick()
        Else
            Me.SaveBleFile(sFileName)
        End If
    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
        Me.SaveFileDialog1.Filter = "*.ble|*.ble"
        Me.SaveFileDialog1.FileName = ""
        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.SaveBleFile(Me.SaveFileDialog1.FileName)
        End If
    End Sub

    ''' <summary>
    ''' Writes the layout LoadBleFile reads: the version word, then each row's command ID (its Tag)
    ''' and parameters (columns 2 onward), each a little-endian Int32. When a value is empty or not
    ''' a number, a message names it and nothing is written.
    ''' </summary>
    Sub SaveBleFile(ByVal sPathToFile As String)
        Dim arrValues As New List(Of Integer)
        Dim nValue As Integer

        If Not Integer.TryParse(tbVersion.Text, nValue) Then
            MsgBox("Version is not a number", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        arrValues.Add(nValue)

        For Each lvi As ListViewItem In lvBleCommands.Items
            arrValues.Add(CInt(lvi.Tag))
            For i As Integer = 2 To lvi.SubItems.Count - 1
                If Not Integer.TryParse(lvi.SubItems(i).Text, nValue) Then
                    MsgBox("Row " & lvi.Text & ": param" & (i - 1) & " is not a number", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                arrValues.Add(nValue)
            Next
        Next

        Try
            Using binWrite As New BinaryWriter(New FileStream(sPathToFile, FileMode.Create))
                For Each nValue In arrValues
                    binWrite.Write(nValue)
                Next
            End Using
        Catch ex As Exception
            MsgBox("File is locked by enather process", MsgBoxStyle.Exclamation)
            Exit Sub
        End Try

        sFileName = sPathToFile
        Dim file As New FileInfo(sPathToFile)
        sFileNameShort = Path.GetFileNameWithoutExtension(file.Name)
        Me.Text = "BLE Editor : File Version: " & arrValues(0) & "  " & sFileNameShort & ".ble"
        SaveToolStripMenuItem.Enabled = True
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub InfoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InfoToolStripMenuItem.Click
        MsgBox("BLE Editor" & vbCrLf & ToolStripStatusLabel1.Text, MsgBoxStyle.Information, "BLE Editor")
    End Sub

    ''' <summary>
    ''' An edit in the field of parameter N goes at once into column N + 1 of the selected row. A
    ''' disabled field is the editor being cleared, which leaves the rows alone.
    ''' </summary>
    Private Sub tbP_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbP1.TextChanged, tbP2.TextChanged, tbP3.TextChanged, tbP4.TextChanged, tbP5.TextChanged, tbP6.TextChanged
        Dim tbParam As TextBox = CType(sender, TextBox)
        If Not tbParam.Enabled OrElse lvBleCommands.SelectedItems.Count = 0 Then Return
        Dim nColumn As Integer = CInt(tbParam.Name.Substring(3)) + 1
        Dim lvi As ListViewItem = lvBleCommands.SelectedItems(0)
        If lvi.SubItems.Count > nColumn Then lvi.SubItems(nColumn).Text = tbParam.Text
    End Sub

    ''' <summary>
    ''' Opens the colour dialog on the colour in p2, p3 and p4 (R, G, B) when they hold one.
    ''' </summary>
    Private Sub btnColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnColor.Click
        Try
            ColorDialog1.Color = Color.FromArgb(CInt(tbP2.Text), CInt(tbP3.Text), CInt(tbP4.Text))
        Catch ex As Exception
        End Try
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.SetColorParams(ColorDialog1.Color)
        End If
    End Sub

    Sub SetColorParams(ByVal clr As Color)
        tbP2.Text = clr.R
        tbP3.Text = clr.G
        tbP4.Text = clr.B
    End Sub

    Private Sub btnMoveUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveUp.Click
        MoveItem(-1)
    End Sub

    Private Sub btnMoveDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveDown.Click
        MoveItem(1)
    End Sub

    ''' <summary>
    ''' The selected row trades places with the row nStep away and stays selected. Nothing moves
    ''' past either end.
    ''' </summary>
    Private Sub MoveItem(ByVal nStep As Integer)
        If lvBleCommands.SelectedItems.Count = 0 Then Return
        Dim lvi As ListViewItem = lvBleCommands.SelectedItems(0)
        Dim nIndex As Integer = lvi.Index + nStep
        If nIndex < 0 OrElse nIndex >= lvBleCommands.Items.Count Then Return

        lvBleCommands.Items.Remove(lvi)
        lvBleCommands.Items.Insert(nIndex, lvi)
        SelectItem(lvi)
    End Sub

    Private Sub btnDeleteAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteAll.Click
        lvBleCommands.Items.Clear()
        lvBleCommands_SelectedIndexChanged(lvBleCommands, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Starts the drag that lvBleCommands_DragOver and lvBleCommands_DragDrop handle: a plain drag
    ''' moves the row, a drag with Ctrl copies it.
    ''' </summary>
    Private Sub lvBleCommands_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles lvBleCommands.ItemDrag
        lvBleCommands.DoDragDrop(e.Item, DragDropEffects.Move Or DragDropEffects.Copy)
    End Sub

    Private Sub cmbModel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbModel.SelectedIndexChanged
        LoadModel(cmbModel.Text)
    End Sub

    Private Sub btnAddNewModel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddNewModel.Click
        Me.AddNewModel(InputBox("Name of the new telephone model:", "BLE Editor"))
    End Sub

    ''' <summary>
    ''' Adds a model with every element and attribute that LoadModel reads, then lists and chooses
    ''' it. Modes start at 1, the colour LEDs at their defaults 1 and 2, the other LED ids empty. An
    ''' empty name (also a cancelled InputBox) adds nothing.
    ''' </summary>
    Sub AddNewModel(ByVal sName As String)
        If sName.Length = 0 Then Return
        Dim xmlDoc_ As XmlDocument = btnAddNewModel.Tag
        Dim xmlModel As XmlElement = xmlDoc_.CreateElement("Model")
        xmlModel.SetAttribute("Name", sName)
        xmlModel.InnerXml = "<Display /><JoyBarMode Mode=""1""><p1 /><p2 /></JoyBarMode><SoftBar /><ColorMusic /><BackLines /><SoftKeys />" &
            "<KeyBoardMode Mode=""1""><p1 /><p2 /></KeyBoardMode><ColorLeft>1</ColorLeft><ColorRight>2</ColorRight>"
        xmlDoc_.Item("Models").AppendChild(xmlModel)
        cmbModel.SelectedIndex = cmbModel.Items.Add(sName)
    End Sub

    Private Sub btnSaveConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveConfig.Click
        CType(btnAddNewModel.Tag, XmlDocument).Save(CStr(btnSaveConfig.Tag))
    End Sub

    Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click
        SetDefault(True)
    End Sub

    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        SetDefault()
    End Sub

End Class
