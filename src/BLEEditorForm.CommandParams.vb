' Loads one command row into the parameter editor. The row's Tag holds a numeric command id, which
' selects the name shown in cbCommand, the description text, and the label and tooltip for each
' parameter box. The row's sub-items are changed in place: they are padded so every parameter of
' that command has a slot, and most branches then cut off entries left over from another command.
' For REPEAT the method also rebuilds lvSkeepCommands from the rows above the current one and
' passes the first parameter to SetSkeepChecked. Each branch ends by writing the command and its
' values to the trace through WriteSpecialTrace.
Option Explicit On 

Partial Public Class BLEEditorForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The passed row is edited in place, and the editor is left showing that row. The REPEAT
    ''' branch reads lvBleCommands by lvi.Index, so the row is expected to belong to that list.
    ''' </summary>
    Private Sub SetAllParams(ByVal lvi As ListViewItem)
        Dim i As Integer
        ' Starts at -1 so that, if reading the Tag fails, the id matches no Case below. Only the
        ' description and the reset controls are then shown.
        Dim iIdCommand As Object = -1
        Dim ParamsDesc As ArrayList
        Dim ParamsTooltips As ArrayList

        Dim s As String

        Try
            ' Tag holds the command id. CInt turns it into the number used for both the name
            ' lookup and the description lookup.
            iIdCommand = lvi.Tag
            s = GetCommandNameByID(CInt(iIdCommand))
            If Not cbCommand.Text.Equals(s) Then
                ' The handler is detached while Text is set, because changing the text can select
                ' an entry and raise SelectedIndexChanged. That would run
                ' cbCommand_SelectedIndexChanged for a row that is only being displayed.
                RemoveHandler cbCommand.SelectedIndexChanged, AddressOf Me.cbCommand_SelectedIndexChanged
                cbCommand.Text = s
                AddHandler cbCommand.SelectedIndexChanged, AddressOf Me.cbCommand_SelectedIndexChanged
            End If
        Catch ex As Exception
            ' A failure here only blanks the combo. The method carries on with whatever id was
            ' read before the failure.
            cbCommand.Text = ""
        End Try
        ' After this reset, each case turns back on just the boxes its command uses. The combo
        ' itself is turned on for every id, including one that matches no case.
        DisableAllParamControls()
        cbCommand.Enabled = True
        ParamsDesc = New ArrayList()
        ParamsTooltips = New ArrayList()
        ' The two lists are expected to hold one entry per parameter. The cases below index them
        ' from 0, so a command must supply at least as many entries as its case reads, or
        ' ArrayList throws ArgumentOutOfRangeException.
        tbDescription.Text = GetCommandDescriptionByID(CInt(iIdCommand), ParamsDesc, ParamsTooltips)
        ' The list is cleared for every command, so only REPEAT (case 5) leaves entries in it.
        lvSkeepCommands.Items.Clear()

        ' Sub-item layout: index 0 is the item text, index 1 is copied along with commands for
        ' REPEAT, and parameter N sits at index N+1. Each case pads to that layout, loads the
        ' fields, then trims anything past its last parameter.
        Select Case iIdCommand
            ' The one-parameter cases follow the same steps: enable tbP1, make sure index 2
            ' exists, load it into the box with its tooltip and label, cut the row back to indices
            ' 0..2, then trace it.
            Case 16
                ' Fade LED (LED)
                'enable params panel
                tbP1.Enabled = True

                ' Each padding check adds a single empty entry, so it relies on every lower index
                ' already being there. A row that arrives with index 1 gains index 2 here.
                If lvi.SubItems.Count < 3 Then
                    lvi.SubItems.Add("")
                End If
                tbP1.Text = lvi.SubItems(2).Text
                ToolTip1.SetToolTip(tbP1, ParamsTooltips(0))
                lP1.Text = ParamsDesc(0)

                ' Removal runs from the end downward so the indices still to be visited stay
                ' valid. A row with 6 sub-items loses indices 5, 4 and 3 and ends with 3. A row
                ' that already has 3 skips the loop, because the start value 2 is below the limit.
                For i = lvi.SubItems.Count - 1 To 3 Step -1
                    lvi.SubItems.RemoveAt(i)
                Next
                ' Cases 16, 15, 13, 14, 12, 10 and 9 trace in dark red. Cases 3, 4, 2, 1, 6, 7 and
                ' 8 trace in dark blue, and REPEAT uses plain blue.
                WriteSpecialTrace(cbCommand.Text & " ( " & ParamsDesc(0) & " = " & lvi.SubItems(2).Text & " )", Color.DarkRed)
            ' Three parameters map to tbP1..tbP3 and to sub-items 2..4. The row is then cut back
            ' to indices 0..4.
            Case 15
                ' Fade (LED 1, LED 2, Step)
                'enable params panel
                tbP1.Enabled = True

                If lvi.SubItems.Count < 3 Then
                    lvi.SubItems.Add("")
                End If
                tbP1.Text = lvi.SubItems(2).Text
                ToolTip1.SetToolTip(tbP1, ParamsTooltips(0))
                lP1.Text = ParamsDesc(0)

                tbP2.Enabled = True

                ' Index 3 can only be added once index 2 exists, which the check just above
                ' guarantees.
                If lvi.SubItems.Count < 4 Then
                    lvi.SubItems.Add("")
                End If
                tbP2.Text = lvi.SubItems(3).Text
                ToolTip1.SetToolTip(tbP2, ParamsTooltips(1))
                lP2.Text = ParamsDesc(1)

                tbP3.Enabled = True

                If lvi.SubItems.Count < 5 Then
                    lvi.SubItems.Add("")
                End If
                tbP3.Text = lvi.SubItems(4).Text
                ToolTip1.SetToolTip(tbP3, ParamsTooltips(2))
                lP3.Text = ParamsDesc(2)

                ' Loop bound 5 keeps indices 0..4, ending at the third parameter's slot.
                For i = lvi.SubItems.Count - 1 To 5 Step -1
                    lvi.SubItems.RemoveAt(i)
                Next
                ' The trace lists each parameter as description = value, separated by semicolons,
                ' in sub-item order.
                WriteSpecialTrace(cbCommand.Text & " ( " & ParamsDesc(0) & " = " & lvi.SubItems(2).Text & " ; " & ParamsDesc(1) & " = " & lvi.SubItems(3).Text & " ; " & ParamsDesc(2) & " = " & lvi.SubItems(4).Text & " )", Color.DarkRed)
            ' Same one-parameter pattern as case 16. Only the label, tooltip and command name
            ' differ.
            Case 13
                ' If (Value)
                'enable params panel
                tbP1.Enabled = True

                If lvi.SubItems.Count < 3 Then
                    lvi.SubItems.Add("")
                End If
                tbP1.Text = lvi.SubItems(2).Text
                ToolTip1.SetToolTip(tbP1, ParamsTooltips(0))
                lP1.Text = ParamsDesc(0)

                For i = lvi.SubItems.Count - 1 To 3 Step -1
                    lvi.SubItems.RemoveAt(i)
                Next
                WriteSpecialTrace(cbCommand.Text & " ( " & ParamsDesc(0) & " = " & lvi.SubItems(2).Text & " )", Color.DarkRed)
            Case 14
                ' Goto (Line)
                'enable params panel
                tbP1.Enabled = True

                If lvi.SubItems.Count < 3 Then
                    lvi.SubItems.Add("")
                End If
                tbP1.Text = lvi.SubItems(2).Text
                ToolTip1.SetToolTip(tbP1, ParamsTooltips(0))
                lP1.Text = ParamsDesc(0)

                For i = lvi.SubItems.Count - 1 To 3 Step -1
                    lvi.SubItems.RemoveAt(i)
                Next
                WriteSpecialTrace(cbCommand.Text & " ( " & ParamsDesc(0) & " = " & lvi.SubItems(2).Text & " )", Color.DarkRed)
            Case 12
                ' If not (Value)
                'enable params panel
                tbP1.Enabled = True

                If lvi.SubItems.Count < 3 Then
                    lvi.SubItems.Add("")
                End If
                tbP1.Text = lvi.SubItems(2).Text
                ToolTip1.SetToolTip(tbP1, ParamsTooltips(0))
                lP1.Text = ParamsDesc(0)

                For i = lvi.SubItems.Count - 1 To 3 Step -1
                    lvi.SubItems.RemoveAt(i)
                Next
                WriteSpecialTrace(cbCommand.Text & " ( " & ParamsDesc(0) & " = " & lvi.SubItems(2).Text & " )", Color.DarkRed)
            Case 10
                ' Random (Value)
                'enable params panel
                tbP1.Enabled = True

                If lvi.SubItems.Count < 3 Then
                    lvi.SubItems.Add("")
                End If
                tbP1.Text = lvi.SubItems(2).Text
                ToolTip1.SetToolTip(tbP1, ParamsTooltips(0))
                lP1.Text = ParamsDesc(0)

                For i = lvi.SubItems.Count - 1 To 3 Step -1
                    lvi.SubItems.RemoveAt(i)
                Next
                WriteSpecialTrace(cbCommand.Text & " ( " & ParamsDesc(0) & " = " & lvi.SubItems(2).Text & " )", Color.DarkRed)

            ' Two parameters use sub-items 2 and 3. The trim starting at 4 leaves indices 0..3.
            Case 9
                ' Vars (Var, Value)
                tbP1.Enabled = True

                If lvi.SubItems.Count < 3 Then
                    lvi.SubItems.Add("")
                End If
                tbP1.Text = lvi.SubItems(2).Text
                ToolTip1.SetToolTip(tbP1, ParamsTooltips(0))
                lP1.Text = ParamsDesc(0)

                tbP2.Enabled = True

                If lvi.SubItems.Count < 4 Then
                    lvi.SubItems.Add("")
                End If
                tbP2.Text = lvi.SubItems(3).Text
                ToolTip1.SetToolTip(tbP2, ParamsTooltips(1))
                lP2.Text = ParamsDesc(1)

                For i = lvi.SubItems.Count - 1 To 4 Step -1
                    lvi.SubItems.RemoveAt(i)
                Next
                WriteSpecialTrace(cbCommand.Text & " ( " & ParamsDesc(0) & " = " & lvi.SubItems(2).Text & " ; " & ParamsDesc(1) & " = " & lvi.SubItems(3).Text & " )", Color.DarkRed)

            ' Same one-parameter layout as the cases above, but traced in dark blue.
            Case 3
                ' Wait (Time ms)
                'enable params panel
                tbP1.Enabled = True

                If lvi.SubItems.Count < 3 Then
                    lvi.SubItems.Add("")
                End If
                tbP1.Text = lvi.SubItems(2).Text
                ToolTip1.SetToolTip(tbP1, ParamsTooltips(0))
                lP1.Text = ParamsDesc(0)

                For i = lvi.SubItems.Count - 1 To 3 Step -1
                    lvi.SubItems.RemoveAt(i)
                Next
                WriteSpecialTrace(cbCommand.Text & " ( " & ParamsDesc(0) & " = " & lvi.SubItems(2).Text & " )", Color.DarkBlue)
            ' Three parameters at indices 2..4, the same layout as case 15.
            Case 4
                ' Blink (LED ID, Light %, Time ms)
                'enable params panel
                tbP1.Enabled = True

                If lvi.SubItems.Count < 3 Then
                    lvi.SubItems.Add("")
                End If
                tbP1.Text = lvi.SubItems(2).Text
                ToolTip1.SetToolTip(tbP1, ParamsTooltips(0))
                lP1.Text = ParamsDesc(0)

                tbP2.Enabled = True

                If lvi.SubItems.Count < 4 Then
                    lvi.SubItems.Add("")
                End If
                tbP2.Text = lvi.SubItems(3).Text
                ToolTip1.SetToolTip(tbP2, ParamsTooltips(1))
                lP2.Text = ParamsDesc(1)

                tbP3.Enabled = True

                If lvi.SubItems.Count < 5 Then
                    lvi.SubItems.Add("")
                End If
                tbP3.Text = lvi.SubItems(4).Text
                ToolTip1.SetToolTip(tbP3, ParamsTooltips(2))
                lP3.Text = ParamsDesc(2)

                For i = lvi.SubItems.Count - 1 To 5 Step -1
                    lvi.SubItems.RemoveAt(i)
                Next
                WriteSpecialTrace(cbCommand.Text & " ( " & ParamsDesc(0) & " = " & lvi.SubItems(2).Text & " ; " & ParamsDesc(1) & " = " & lvi.SubItems(3).Text & " ; " & ParamsDesc(2) & " = " & lvi.SubItems(4).Text & " )", Color.DarkBlue)

            ' Two parameters at indices 2 and 3, so the row ends with four sub-items.
            Case 2
                ' Change 1 LED (LED ID, Light %)
                'enable params panel
                tbP1.Enabled = True

                If lvi.SubItems.Count < 3 Then
                    lvi.SubItems.Add("")
                End If
                tbP1.Text = lvi.SubItems(2).Text
                ToolTip1.SetToolTip(tbP1, ParamsTooltips(0))
                lP1.Text = ParamsDesc(0)

                tbP2.Enabled = True

                If lvi.SubItems.Count < 4 Then
                    lvi.SubItems.Add("")
                End If
                tbP2.Text = lvi.SubItems(3).Text
                ToolTip1.SetToolTip(tbP2, ParamsTooltips(1))
                lP2.Text = ParamsDesc(1)

                For i = lvi.SubItems.Count - 1 To 4 Step -1
                    lvi.SubItems.RemoveAt(i)
                Next
                WriteSpecialTrace(cbCommand.Text & " ( " & ParamsDesc(0) & " = " & lvi.SubItems(2).Text & " ; " & ParamsDesc(1) & " = " & lvi.SubItems(3).Text & " )", Color.DarkBlue)
            ' No parameter box is enabled, and the row is cut back to its text and index 1.
            Case 1
                ' Delay ()

                Dim y As Integer
                ' Bound 2 keeps indices 0 and 1. A row holding leftovers from a three-parameter
                ' command (5 sub-items) loses indices 4, 3 and 2.
                For y = lvi.SubItems.Count - 1 To 2 Step -1
                    lvi.SubItems.RemoveAt(y)
                Next
                WriteSpecialTrace(cbCommand.Text & " ( ) ", Color.DarkBlue)

            ' Besides its two parameters, REPEAT rebuilds lvSkeepCommands and hands the first
            ' parameter to SetSkeepChecked. A False result adds a red warning line to the trace.
            Case 5
                ' REPEAT (Lines, Repeat)
                tbP1.Enabled = True

                If lvi.SubItems.Count < 3 Then
                    lvi.SubItems.Add("")
                End If
                tbP1.Text = lvi.SubItems(2).Text
                ToolTip1.SetToolTip(tbP1, ParamsTooltips(0))
                lP1.Text = ParamsDesc(0)

                tbP2.Enabled = True

                If lvi.SubItems.Count < 4 Then
                    lvi.SubItems.Add("")
                End If
                tbP2.Text = lvi.SubItems(3).Text
                ToolTip1.SetToolTip(tbP2, ParamsTooltips(1))
                lP2.Text = ParamsDesc(1)
                Dim iCount As Integer
                Dim itm As ListViewItem
                For iCount = lvi.SubItems.Count - 1 To 4 Step -1
                    lvi.SubItems.RemoveAt(iCount)
                Next

                ' Both check handlers are detached while rows are added, so they do not run during
                ' the rebuild. They are attached again before SetSkeepChecked is called.
                RemoveHandler lvSkeepCommands.ItemCheck, AddressOf Me.lvSkeepCommands_ItemCheck
                RemoveHandler lvSkeepCommands.ItemChecked, AddressOf Me.lvSkeepCommands_ItemChecked
                ' Only rows above the current one are copied. For the first row Index is 0, so the
                ' loop runs 0 To -1 and the list stays empty. Each copy keeps the text, the Tag
                ' and index 1, so every earlier row must have index 1.
                For i = 0 To lvi.Index - 1
                    itm = lvSkeepCommands.Items.Add(lvBleCommands.Items().Item(i).Text)
                    itm.Tag = lvBleCommands.Items().Item(i).Tag
                    itm.SubItems.Add(lvBleCommands.Items().Item(i).SubItems(1).Text)
                Next
                AddHandler lvSkeepCommands.ItemCheck, AddressOf Me.lvSkeepCommands_ItemCheck
                AddHandler lvSkeepCommands.ItemChecked, AddressOf Me.lvSkeepCommands_ItemChecked
                Dim iSkeepParts As String
                ' The first REPEAT parameter is the count given to SetSkeepChecked.
                iSkeepParts = lvi.SubItems(2).Text
                ' An empty count is treated as 0 and written back into the row, so the stored
                ' value and the trace both show 0.
                If (IsNothing(iSkeepParts) OrElse
                    iSkeepParts.Length = 0) Then
                    iSkeepParts = "0"
                    lvi.SubItems(2).Text = "0"
                End If
                Dim bres As Boolean
                ' CInt runs outside the Try. Text "3" becomes 3, but text that is not a number
                ' throws InvalidCastException out of this method.
                bres = SetSkeepChecked(CInt(iSkeepParts))

                WriteSpecialTrace(cbCommand.Text & " ( " & ParamsDesc(0) & " = " & lvi.SubItems(2).Text & " ; " & ParamsDesc(1) & " = " & lvi.SubItems(3).Text & " )", Color.Blue)
                ' A False result adds a red line after the normal blue trace; it does not replace
                ' that trace.
                If (Not (bres)) Then
                    WriteSpecialTrace(ParamsDesc(0) & " = " & lvi.SubItems(2).Text & " - Wrong Count Skeep Parts: (Commands+Params)!!!", Color.Red)
                End If

            ' Six parameters fill tbP1..tbP6 from indices 2..7, and btnColor is enabled alongside
            ' them.
            Case 6
                ' Color fade (Color LED ID, R, G, B, Time ms, Mode)
                btnColor.Enabled = True
                tbP1.Enabled = True

                If lvi.SubItems.Count < 3 Then
                    lvi.SubItems.Add("")
                End If
                tbP1.Text = lvi.SubItems(2).Text
                ToolTip1.SetToolTip(tbP1, ParamsTooltips(0))
                lP1.Text = ParamsDesc(0)

                tbP2.Enabled = True

                If lvi.SubItems.Count < 4 Then
                    lvi.SubItems.Add("")
                End If
                tbP2.Text = lvi.SubItems(3).Text
                ToolTip1.SetToolTip(tbP2, ParamsTooltips(1))
                lP2.Text = ParamsDesc(1)

                tbP3.Enabled = True

                If lvi.SubItems.Count < 5 Then
                    lvi.SubItems.Add("")
                End If
                tbP3.Text = lvi.SubItems(4).Text
                ToolTip1.SetToolTip(tbP3, ParamsTooltips(2))
                lP3.Text = ParamsDesc(2)

                tbP4.Enabled = True

                If lvi.SubItems.Count < 6 Then
                    lvi.SubItems.Add("")
                End If
                tbP4.Text = lvi.SubItems(5).Text
                ToolTip1.SetToolTip(tbP4, ParamsTooltips(3))
                lP4.Text = ParamsDesc(3)

                tbP5.Enabled = True

                If lvi.SubItems.Count < 7 Then
                    lvi.SubItems.Add("")
                End If
                tbP5.Text = lvi.SubItems(6).Text
                ToolTip1.SetToolTip(tbP5, ParamsTooltips(4))
                lP5.Text = ParamsDesc(4)

                tbP6.Enabled = True

                If lvi.SubItems.Count < 8 Then
                    lvi.SubItems.Add("")
                End If
                tbP6.Text = lvi.SubItems(7).Text
                ToolTip1.SetToolTip(tbP6, ParamsTooltips(5))
                lP6.Text = ParamsDesc(5)

                ' The trace covers all six values, taken from indices 2..7 in order.
                WriteSpecialTrace(cbCommand.Text & " ( " & ParamsDesc(0) & " = " & lvi.SubItems(2).Text & " ; " & ParamsDesc(1) & " = " & lvi.SubItems(3).Text & " ; " &
                ParamsDesc(2) & " = " & lvi.SubItems(4).Text & " ; " & ParamsDesc(3) & " = " & lvi.SubItems(5).Text & " ; " &
                ParamsDesc(4) & " = " & lvi.SubItems(6).Text & " ; " & ParamsDesc(5) & " = " & lvi.SubItems(7).Text & " )", Color.DarkBlue)
            ' Four parameters at indices 2..5, with btnColor enabled. The row is cut back to
            ' indices 0..5.
            Case 7
                ' Fade all color IC (Color LED ID, R, G, B)
                btnColor.Enabled = True
                tbP1.Enabled = True

                If lvi.SubItems.Count < 3 Then
                    lvi.SubItems.Add("")
                End If
                tbP1.Text = lvi.SubItems(2).Text
                ToolTip1.SetToolTip(tbP1, ParamsTooltips(0))
                lP1.Text = ParamsDesc(0)

                tbP2.Enabled = True

                If lvi.SubItems.Count < 4 Then
                    lvi.SubItems.Add("")
                End If
                tbP2.Text = lvi.SubItems(3).Text
                ToolTip1.SetToolTip(tbP2, ParamsTooltips(1))
                lP2.Text = ParamsDesc(1)

                tbP3.Enabled = True

                If lvi.SubItems.Count < 5 Then
                    lvi.SubItems.Add("")
                End If
                tbP3.Text = lvi.SubItems(4).Text
                ToolTip1.SetToolTip(tbP3, ParamsTooltips(2))
                lP3.Text = ParamsDesc(2)

                tbP4.Enabled = True

                If lvi.SubItems.Count < 6 Then
                    lvi.SubItems.Add("")
                End If
                tbP4.Text = lvi.SubItems(5).Text
                ToolTip1.SetToolTip(tbP4, ParamsTooltips(3))
                lP4.Text = ParamsDesc(3)

                ' Bound 6 removes anything past the fourth parameter. A row left with 8 sub-items
                ' by case 6 loses indices 7 and 6 and ends with 6.
                For i = lvi.SubItems.Count - 1 To 6 Step -1
                    lvi.SubItems.RemoveAt(i)
                Next
                WriteSpecialTrace(cbCommand.Text & " ( " & ParamsDesc(0) & " = " & lvi.SubItems(2).Text & " ; " & ParamsDesc(1) & " = " & lvi.SubItems(3).Text & " ; " & ParamsDesc(2) & " = " & lvi.SubItems(4).Text & " ; " & ParamsDesc(3) & " = " & lvi.SubItems(5).Text & " )", Color.DarkBlue)

            ' One parameter at index 2, traced in dark blue.
            Case 8
                ' Change color (Color LED ID)
                'enable params panel
                tbP1.Enabled = True

                If lvi.SubItems.Count < 3 Then
                    lvi.SubItems.Add("")
                End If
                tbP1.Text = lvi.SubItems(2).Text
                ToolTip1.SetToolTip(tbP1, ParamsTooltips(0))
                lP1.Text = ParamsDesc(0)

                For i = lvi.SubItems.Count - 1 To 3 Step -1
                    lvi.SubItems.RemoveAt(i)
                Next
                WriteSpecialTrace(cbCommand.Text & " ( " & ParamsDesc(0) & " = " & lvi.SubItems(2).Text & " )", Color.DarkBlue)

        End Select
    End Sub

End Class
