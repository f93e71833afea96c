' Plays back the BLE command list on this form by simulating LEDs with button colors.
' btnPlay_Click walks lvBleCommands, and renderitem handles each row according to the command ID
' in its Tag. Lookups map a device ID to buttons by matching it against LED ID elements stored in
' text box Tags. Brightness is shown as the alpha of a black BackColor, and timed fades run
' through SetAlpfha, the step counters and the stepping loops, all on the UI thread with
' Thread.Sleep and DoEvents. REPEAT rows jump back by a line total, counted as one line per
' command plus one per parameter; the same count decides which rows of lvSkeepCommands get
' checked.
Imports System.Threading

Partial Public Class BLEEditorForm
    Inherits System.Windows.Forms.Form

#Region "Methods"

    ''' <summary>
    ''' Finds the row where a running line total equals nCount and returns its index; each row adds
    ''' one line for the command plus one per parameter reported by GetCommandDescriptionByID. With
    ''' rows of 2, 0 and 3 parameters the totals are 3, 4 and 8, so nCount 4 gives 1, and nCount 5
    ''' gives -1 because the total skips past it. A total that is never reached, including 0 or an
    ''' empty list, also gives -1.
    ''' </summary>
    Public Function GetSkeepCommandsCount(ByVal nCount As Integer) As Integer
        Dim nResult As Integer = -1
        Dim nLines As Integer = 0

        For i As Integer = 0 To lvBleCommands.Items.Count - 1
            Dim lvi As ListViewItem = lvBleCommands.Items(i)
            Dim nCommandId As Integer = CInt(lvi.Tag)
            nLines += 1

            ' The description lists are built fresh for each row, and only their size is used.
            Dim arrParams As New ArrayList
            Dim arrDescriptions As New ArrayList
            Call GetCommandDescriptionByID(nCommandId, arrParams, arrDescriptions)
            nLines += arrParams.Count

            If nLines = nCount Then
                nResult = i
                Exit For
            End If

            If nLines > nCount Then
                nResult = -1
                Exit For
            End If
        Next

        Return nResult
    End Function

    ''' <summary>
    ''' Checks rows of lvSkeepCommands from the top, counting lines the same way as
    ''' GetSkeepCommandsCount, until the running total reaches nCount. Returns True on an exact
    ''' match, or at once when nCount is 0 with nothing checked. Returns False when the total
    ''' overshoots or the list ends first. The row that overshoots is still checked, because the
    ''' check is set before the total is tested.
    ''' </summary>
    Public Function SetSkeepChecked(ByVal nCount As Integer) As Boolean
        Dim bResult As Boolean = False
        Dim nLines As Integer = 0

        If nCount = 0 Then
            bResult = True
            Return bResult
        End If

        For i As Integer = 0 To lvSkeepCommands.Items.Count - 1
            Dim lvi As ListViewItem = lvSkeepCommands.Items(i)
            Dim nCommandId As Integer = CInt(lvi.Tag)
            nLines += 1

            Dim arrParams As New ArrayList
            Dim arrDescriptions As New ArrayList
            Call GetCommandDescriptionByID(nCommandId, arrParams, arrDescriptions)
            nLines += arrParams.Count

            ' Both check events are detached around the assignment so that checking a row in code
            ' does not run the form's ItemCheck and ItemChecked handlers; they are attached again
            ' before the loop can exit.
            RemoveHandler lvSkeepCommands.ItemCheck, AddressOf lvSkeepCommands_ItemCheck
            RemoveHandler lvSkeepCommands.ItemChecked, AddressOf lvSkeepCommands_ItemChecked
            lvi.Checked = True
            AddHandler lvSkeepCommands.ItemCheck, AddressOf lvSkeepCommands_ItemCheck
            AddHandler lvSkeepCommands.ItemChecked, AddressOf lvSkeepCommands_ItemChecked

            If nLines = nCount Then
                bResult = True
                Exit For
            End If

            If nLines > nCount Then
                bResult = False
                Exit For
            End If
        Next

        Return bResult
    End Function

    ''' <summary>
    ''' Fades every button in arrContl from the first button's alpha to AlpfhaStop over
    ''' aTimeToAlpfha ms, blocking the caller until it finishes; the time is also kept in the
    ''' TimeToAlpfha field. The step count from the matching count function divides the total time
    ''' into the sleep per frame. For 255 to 0 in 1000 ms with step -26 there are 10 steps, so each
    ''' frame waits 100 ms.
    ''' </summary>
    Public Sub SetAlpfha(ByRef arrContl As ArrayList, ByVal AlpfhaStop As Integer, ByVal aTimeToAlpfha As Integer)
        TimeToAlpfha = aTimeToAlpfha

        Dim nAlpha As Integer
        Dim btn As Button
        Dim nCount As Integer = 0

        ' Only the first button's alpha sets the start, so every button in the list is treated as
        ' starting there; arrContl must hold at least one Button.
        btn = CType(arrContl(0), Button)
        nAlpha = btn.BackColor.A

        ' The step is the alpha change per 100 ms. From 255 to 0 over 1000 ms: 1000 / 100 = 10,
        ' and -255 / 10 = -25.5. CInt rounds half to even, giving -26. A time under 100 ms takes
        ' a single step.
        Dim nStep As Integer = CInt((AlpfhaStop - nAlpha) / (Math.Max(TimeToAlpfha, 100) / 100))
        ' A difference smaller than half a step rounds to 0, which would never move, so the sign
        ' of the difference gives a step of 1 or -1 in the right direction. Example: 100 to 98 in
        ' 1000 ms gives -2 / 10 = -0.2, which rounds to 0, so the step becomes -1.
        If nStep = 0 Then
            nStep = Math.Sign(AlpfhaStop - nAlpha)
        End If

        ' With nothing to fade, the call still blocks for the full time, so playback timing
        ' matches that of a real fade.
        If nAlpha = AlpfhaStop Then
            Thread.Sleep(TimeToAlpfha)
            Exit Sub
        End If

        Dim nTime As Integer
        If nAlpha > AlpfhaStop Then
            ' nCount is at least 1 here because start differs from stop, so the division below
            ' never divides by zero. Rounding the per-frame time to an integer means the total can
            ' differ slightly from the requested time.
            nCount = countAlfphaTransactionMIN(nAlpha, AlpfhaStop, nStep)
            nTime = CInt(TimeToAlpfha / nCount)
            Call SetAlphaToMIN(nTime, nAlpha, AlpfhaStop, arrContl, nStep)
        Else
            nCount = countAlfphaTransactionMAX(nAlpha, AlpfhaStop, nStep)
            nTime = CInt(TimeToAlpfha / nCount)
            Call SetAlphaToMAX(nTime, nAlpha, AlpfhaStop, arrContl, nStep)
        End If
    End Sub

    ''' <summary>
    ''' Steps alpha by nStep, which is negative, and repaints every button on each pass while keeping
    ''' its own RGB. The last frame is the first value at or below AlpfhaStop, not AlpfhaStop
    ''' itself. Only the 0 floor is enforced, because Color.FromArgb rejects alpha outside 0 to 255.
    ''' </summary>
    Public Sub SetAlphaToMIN(ByVal timeToTransaction As Integer, ByVal AlpfhaStart As Integer, ByVal AlpfhaStop As Integer, ByRef arrContl As ArrayList, ByVal nStep As Integer)
        Dim bContinue As Boolean = True

        Do
            If AlpfhaStart > AlpfhaStop Then
                AlpfhaStart += nStep
            Else
                bContinue = False
            End If

            If AlpfhaStart < 0 Then
                AlpfhaStart = 0
                bContinue = False
            End If

            For Each btn As Button In arrContl
                btn.BackColor = Color.FromArgb(AlpfhaStart, btn.BackColor.R, btn.BackColor.G, btn.BackColor.B)
            Next

            ' The loop runs on the UI thread, so DoEvents lets the new colors paint and queued
            ' input be handled before the thread sleeps for the frame time.
            System.Windows.Forms.Application.DoEvents()
            Thread.Sleep(timeToTransaction)
        Loop While bContinue
    End Sub

    ''' <summary>
    ''' Mirror of SetAlphaToMIN for a rising alpha with a positive nStep. The last frame is the
    ''' first value at or above AlpfhaStop, held at 255 because Color.FromArgb rejects a larger
    ''' alpha. If the start already reaches the stop, one frame is drawn at the start value and the
    ''' loop ends.
    ''' </summary>
    Public Sub SetAlphaToMAX(ByVal timeToTransaction As Integer, ByVal AlpfhaStart As Integer, ByVal AlpfhaStop As Integer, ByRef arrContl As ArrayList, ByVal nStep As Integer)
        Dim bContinue As Boolean = True

        Do
            If AlpfhaStart < AlpfhaStop Then
                AlpfhaStart += nStep
            Else
                bContinue = False
            End If

            If AlpfhaStart > 255 Then
                AlpfhaStart = 255
                bContinue = False
            End If

            For Each btn As Button In arrContl
                btn.BackColor = Color.FromArgb(AlpfhaStart, btn.BackColor.R, btn.BackColor.G, btn.BackColor.B)
            Next

            System.Windows.Forms.Application.DoEvents()
            Thread.Sleep(timeToTransaction)
        Loop While bContinue
    End Sub

    ''' <summary>
    ''' Dry run of SetAlphaToMIN's stepping that counts how many times the step is added, so
    ''' SetAlpfha can split the total time per frame. The loop also counts the final pass that
    ''' stops, hence the minus one. From 255 to 0 by -26, the values 229 down to -5 are 10
    ''' additions, so 10 is returned. Returns 0 when start is not above stop.
    ''' </summary>
    Public Function countAlfphaTransactionMIN(ByVal startA As Integer, ByVal stopA As Integer, ByVal stepAlfha As Integer) As Integer
        Dim bContinue As Boolean
        Dim nCount As Integer = 0
        bContinue = True

        Do
            If startA > stopA Then
                startA += stepAlfha
            Else
                bContinue = False
            End If
            nCount += 1
        Loop While bContinue

        Return nCount - 1
    End Function

    ''' <summary>
    ''' Same count for a rising fade. From 0 to 255 by 26, the values 26 up to 260 are 10 additions,
    ''' which matches the 10 frames SetAlphaToMAX draws, its last one held at 255. Returns 0 when
    ''' start is not below stop.
    ''' </summary>
    Public Function countAlfphaTransactionMAX(ByVal startA As Integer, ByVal stopA As Integer, ByVal stepAlfha As Integer) As Integer
        Dim bContinue As Boolean
        Dim nCount As Integer = 0
        bContinue = True

        Do
            If startA < stopA Then
                startA += stepAlfha
            Else
                bContinue = False
            End If
            nCount += 1
        Loop While bContinue

        Return nCount - 1
    End Function

    ''' <summary>
    ''' Returns the one color button whose configured LED ID text equals nDevice, checking left
    ''' before right. Returns an empty list when no model is selected or neither ID matches.
    ''' String.Equals compares ordinal text, so an ID stored as "07" does not match device 7. Once a
    ''' model is chosen, both ID text boxes must carry an XmlElement in Tag, because its InnerText
    ''' is read without a null test.
    ''' </summary>
    Private Function GetColorDeviceButtons(ByVal nDevice As Integer) As ArrayList
        Dim arrButtons As ArrayList
        Dim strDevice As String = CStr(nDevice)
        arrButtons = New ArrayList

        If IsNothing(cmbModel.Text) = True OrElse cmbModel.Text.Length = 0 Then
            Return arrButtons
        End If

        Dim xmlLed As Xml.XmlElement = CType(tbColorLeftLedId.Tag, Xml.XmlElement)
        If xmlLed.InnerText.Equals(strDevice) Then
            arrButtons.Add(btnColorLeft)
            Return arrButtons
        End If

        xmlLed = CType(tbColorRightLedId.Tag, Xml.XmlElement)
        If xmlLed.InnerText.Equals(strDevice) Then
            arrButtons.Add(btnColorRight)
            Return arrButtons
        End If

        Return arrButtons
    End Function

    ''' <summary>
    ''' Maps a device ID to the preview buttons it lights by comparing it with the LED ID elements
    ''' kept in the text boxes' Tags. Checks run in a fixed order and the first match returns, so
    ''' when two groups share an ID only the earlier one lights. Joy bar and keyboard groups are
    ''' considered only while their mode check box is checked, so the same ID can map to different
    ''' buttons depending on the chosen layout. An empty list means no model or no match.
    ''' </summary>
    Private Function GetDeviceButtons(ByVal nDevice As Integer) As ArrayList
        Dim arrButtons As ArrayList
        Dim strDevice As String = CStr(nDevice)
        arrButtons = New ArrayList

        If IsNothing(cmbModel.Text) = True OrElse cmbModel.Text.Length = 0 Then
            Return arrButtons
        End If

        Dim xmlLed As Xml.XmlElement = CType(tbDisplayLedId.Tag, Xml.XmlElement)
        If xmlLed.InnerText.Equals(strDevice) Then
            arrButtons.Add(btnDisplay)
            Return arrButtons
        End If

        If cbJoyBarMode1.Checked = True Then
            xmlLed = CType(tbJoyBarOneLedId.Tag, Xml.XmlElement)
            If xmlLed.InnerText.Equals(strDevice) Then
                arrButtons.Add(bColor)
                Return arrButtons
            End If
        End If

        If cbJoyBarMode2.Checked = True Then
            xmlLed = CType(tbJoyBarTopLedId.Tag, Xml.XmlElement)
            If xmlLed.InnerText.Equals(strDevice) Then
                arrButtons.Add(btnJoyTop)
                Return arrButtons
            End If

            xmlLed = CType(tbJoyBarBottomLedId.Tag, Xml.XmlElement)
            If xmlLed.InnerText.Equals(strDevice) Then
                arrButtons.Add(btnJoyBottom)
                Return arrButtons
            End If
        End If

        xmlLed = CType(tbSoftBarLedId.Tag, Xml.XmlElement)
        If xmlLed.InnerText.Equals(strDevice) Then
            arrButtons.Add(btnSoftKeysBar)
            Return arrButtons
        End If

        xmlLed = CType(tbColorMusicLedId.Tag, Xml.XmlElement)
        If xmlLed.InnerText.Equals(strDevice) Then
            arrButtons.Add(btnColorMusic)
            Return arrButtons
        End If

        xmlLed = CType(tbBackLinesLedId.Tag, Xml.XmlElement)
        If xmlLed.InnerText.Equals(strDevice) Then
            arrButtons.Add(btnBackLine)
            Return arrButtons
        End If

        ' The soft keys ID lights the soft keys button together with the four left and four right
        ' soft key buttons.
        xmlLed = CType(tbSoftKeysLedId.Tag, Xml.XmlElement)
        If xmlLed.InnerText.Equals(strDevice) Then
            arrButtons.Add(btnSoftKeys)
            arrButtons.Add(bSl1)
            arrButtons.Add(bSl2)
            arrButtons.Add(bSl3)
            arrButtons.Add(bSl4)
            arrButtons.Add(bSR1)
            arrButtons.Add(bSR2)
            arrButtons.Add(bSR3)
            arrButtons.Add(bSR4)
            Return arrButtons
        End If

        If cbKeyboardMode1.Checked = True Then
            xmlLed = CType(tbM1TopLedId.Tag, Xml.XmlElement)
            If xmlLed.InnerText.Equals(strDevice) Then
                arrButtons.Add(b1)
                arrButtons.Add(b2)
                arrButtons.Add(b3)
                arrButtons.Add(b4)
                arrButtons.Add(b5)
                arrButtons.Add(b6)
                Return arrButtons
            End If

            xmlLed = CType(tbM1BottomLedId.Tag, Xml.XmlElement)
            If xmlLed.InnerText.Equals(strDevice) Then
                arrButtons.Add(b7)
                arrButtons.Add(b8)
                arrButtons.Add(b9)
                arrButtons.Add(b10)
                arrButtons.Add(b11)
                arrButtons.Add(b12)
                Return arrButtons
            End If
        End If

        ' In the second keyboard mode the left ID lights b1, b4, b7 and b10, and the right ID
        ' lights b3, b6, b9 and b12. Buttons b2, b5, b8 and b11 are reached only through the first
        ' and third modes.
        If cbKeyboardMode2.Checked = True Then
            xmlLed = CType(tbM2LeftLedId.Tag, Xml.XmlElement)
            If xmlLed.InnerText.Equals(strDevice) Then
                arrButtons.Add(b1)
                arrButtons.Add(b4)
                arrButtons.Add(b7)
                arrButtons.Add(b10)
                Return arrButtons
            End If

            xmlLed = CType(tbM2RightLedId.Tag, Xml.XmlElement)
            If xmlLed.InnerText.Equals(strDevice) Then
                arrButtons.Add(b3)
                arrButtons.Add(b6)
                arrButtons.Add(b9)
                arrButtons.Add(b12)
                Return arrButtons
            End If
        End If

        If cbKeyboardMode3.Checked = True Then
            xmlLed = CType(tbM3OneLedId.Tag, Xml.XmlElement)
            If xmlLed.InnerText.Equals(strDevice) Then
                arrButtons.Add(b1)
                arrButtons.Add(b2)
                arrButtons.Add(b3)
                arrButtons.Add(b4)
                arrButtons.Add(b5)
                arrButtons.Add(b6)
                arrButtons.Add(b7)
                arrButtons.Add(b8)
                arrButtons.Add(b9)
                arrButtons.Add(b10)
                arrButtons.Add(b11)
                arrButtons.Add(b12)
                Return arrButtons
            End If
        End If

        Return arrButtons
    End Function

    ''' <summary>
    ''' Appends one colored line to the log. After AppendText, the last line is the one just
    ''' written, so selecting from its first character for the trace length colors exactly that
    ''' text. This holds while strTrace has no line break and the log already ends with one, which
    ''' each call provides by appending vbCrLf afterwards.
    ''' </summary>
    Private Sub WriteSpecialTrace(ByVal strTrace As String, ByVal txtColor As Color)
        rtbLog.AppendText(strTrace)
        rtbLog.SelectionStart = rtbLog.GetFirstCharIndexFromLine(rtbLog.Lines.GetLength(0) - 1)
        rtbLog.SelectionLength = strTrace.Length
        rtbLog.SelectionColor = txtColor
        rtbLog.AppendText(vbCrLf)
        rtbLog.SelectionLength = 0
        rtbLog.ScrollToCaret()
    End Sub

    ''' <summary>
    ''' Applies one command row to the preview, taking the command ID from Tag and its parameters
    ''' from the sub-items starting at column 2. With bSkeepTimeDel True, delays are skipped and
    ''' fades jump straight to their end state, so the row takes effect at once. REPEAT rows and
    ''' unknown IDs change nothing here.
    ''' </summary>
    Private Sub renderitem(ByVal lvi As ListViewItem, Optional ByVal bSkeepTimeDel As Boolean = False)
        Dim iIdCommand As Object = -1
        Try
            iIdCommand = lvi.Tag
        Catch ex As Exception
            Exit Sub
        End Try

        ' nSpeed stays 1, so delays run at their stored length.
        Dim nSpeed As Integer = 1

        ' Select Case on an Object compares by value through late binding, so an Integer Tag
        ' matches these numeric cases.
        Select Case iIdCommand
            Case 3
                Dim nDelay As Integer = CInt(lvi.SubItems(2).Text)
                If bSkeepTimeDel = False Then
                    Thread.Sleep(CInt(nDelay / nSpeed))
                End If

            Case 4
                Dim nDevice As Integer = CInt(lvi.SubItems(2).Text)
                Dim nLight As Integer = CInt(lvi.SubItems(3).Text)
                Dim nTime As Integer = CInt(lvi.SubItems(4).Text)

                If bSkeepTimeDel = False Then
                    ' Light is a percentage turned into the alpha of a black cover. 40% gives 255
                    ' - 102 = 153, and 100% gives 0, fully clear. Values over 100 go negative and
                    ' are held at 0.
                    Dim nAlpha As Integer = CInt(255 - nLight * 255 / 100)
                    If nAlpha < 0 Then
                        nAlpha = 0
                    End If

                    Dim arrButtons As ArrayList = GetDeviceButtons(nDevice)
                    If arrButtons.Count = 0 Then
                        WriteSpecialTrace("LED_ID: " & CStr(nDevice) & " can not find in Config for this Model !", Color.Red)
                    End If

                    If arrButtons.Count > 0 Then
                        Call SetAlpfha(arrButtons, nAlpha, nTime)
                    End If
                Else
                    ' Without timing, the brightness is set at once through SetLedLight, which
                    ' uses the same percent-to-alpha rule.
                    Call SetLedLight(nDevice, nLight)
                End If

            Case 2
                Dim nDevice As Integer = CInt(lvi.SubItems(2).Text)
                Dim nLight As Integer = CInt(lvi.SubItems(3).Text)
                Call SetLedLight(nDevice, nLight)

            ' Command 6 fades a color LED over nTime ms through spillOverColor. Mode 0 fades to
            ' the given color; mode 1 shows the color at once and then fades to black. Other modes
            ' do nothing when timed.
            Case 6
                Dim nDevice As Integer = CInt(lvi.SubItems(2).Text)
                Dim nR As Integer = CInt(lvi.SubItems(3).Text)
                Dim nG As Integer = CInt(lvi.SubItems(4).Text)
                Dim nB As Integer = CInt(lvi.SubItems(5).Text)
                Dim nTime As Integer = CInt(lvi.SubItems(6).Text)
                Dim nMode As Integer = CInt(lvi.SubItems(7).Text)

                If bSkeepTimeDel = False Then
                    Dim arrButtons As ArrayList = GetColorDeviceButtons(nDevice)
                    If arrButtons.Count = 0 Then
                        WriteSpecialTrace("Color LED_ID: " & CStr(nDevice) & " can not find in Config for this Model !", Color.Red)
                    End If

                    If arrButtons.Count > 0 Then
                        Dim btn As Button = CType(arrButtons(0), Button)
                        If nMode = 0 Then
                            Call spillOverColor(btn, nR, nG, nB, nTime)
                        End If
                        If nMode = 1 Then
                            btn.BackColor = Color.FromArgb(255, nR, nG, nB)
                            Call spillOverColor(btn, 0, 0, 0, nTime)
                        End If
                    End If
                Else
                    ' Without timing, the end state is set through SetColorLed with the same mode.
                    Dim arrButtons As ArrayList = GetColorDeviceButtons(nDevice)
                    If arrButtons.Count = 0 Then
                        WriteSpecialTrace("Color LED_ID: " & CStr(nDevice) & " can not find in Config for this Model !", Color.Red)
                    End If

                    If arrButtons.Count > 0 Then
                        Dim btn As Button = CType(arrButtons(0), Button)
                        Call SetColorLed(btn, nR, nG, nB, nMode)
                    End If
                End If

            ' Command 8 clears by fixed device numbers through ClearColorLed, not by the
            ' configured LED IDs.
            Case 8
                Dim nDevice As Integer = CInt(lvi.SubItems(2).Text)
                Call ClearColorLed(nDevice)

            ' Command 7 sets a color at once with no timing, passing mode -1 to select
            ' SetColorLed's plain set branch.
            Case 7
                Dim nDevice As Integer = CInt(lvi.SubItems(2).Text)
                Dim nR As Integer = CInt(lvi.SubItems(3).Text)
                Dim nG As Integer = CInt(lvi.SubItems(4).Text)
                Dim nB As Integer = CInt(lvi.SubItems(5).Text)

                Dim arrButtons As ArrayList = GetColorDeviceButtons(nDevice)
                If arrButtons.Count = 0 Then
                    WriteSpecialTrace("Color LED_ID: " & CStr(nDevice) & " can not find in Config for this Model !", Color.Red)
                End If

                If arrButtons.Count > 0 Then
                    Dim btn As Button = CType(arrButtons(0), Button)
                    Call SetColorLed(btn, nR, nG, nB, -1)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Paints a color LED button opaque black: device 1 is the left color button, 2 the right and 3
    ''' bColor. Any other number changes nothing.
    ''' </summary>
    Private Sub ClearColorLed(ByVal nDevice As Integer)
        Select Case nDevice
            Case 1
                btnColorLeft.BackColor = Color.FromArgb(255, 0, 0, 0)
            Case 2
                btnColorRight.BackColor = Color.FromArgb(255, 0, 0, 0)
            Case 3
                bColor.BackColor = Color.FromArgb(255, 0, 0, 0)
        End Select
    End Sub

    ''' <summary>
    ''' Sets the final color for a mode. Modes 0 and -1 leave the given color. Mode 1 assigns the
    ''' color and then opaque black, so the button ends black, the same end state as a mode 1 fade.
    ''' Other modes change nothing.
    ''' </summary>
    Private Sub SetColorLed(ByVal btn As Button, ByVal nR As Integer, ByVal nG As Integer, ByVal nB As Integer, ByVal nMode As Integer)
        If nMode = 0 Then
            btn.BackColor = Color.FromArgb(255, nR, nG, nB)
        End If

        If nMode = 1 Then
            btn.BackColor = Color.FromArgb(255, nR, nG, nB)
            btn.BackColor = Color.FromArgb(255, 0, 0, 0)
        End If

        If nMode = -1 Then
            btn.BackColor = Color.FromArgb(255, nR, nG, nB)
        End If
    End Sub

    ''' <summary>
    ''' Sets every button mapped to nDevice to black, with alpha from the light percentage. For
    ''' example, 25% gives 255 - 63.75 = 191.25, which rounds to 191. RGB is forced to 0 here, while
    ''' the fades keep each button's own RGB.
    ''' </summary>
    Private Sub SetLedLight(ByVal nDevice As Integer, ByVal nLightPercent As Integer)
        Dim arrButtons As ArrayList
        Dim nAlpha As Integer = CInt(255 - nLightPercent * 255 / 100)
        If nAlpha < 0 Then
            nAlpha = 0
        End If

        arrButtons = GetDeviceButtons(nDevice)
        If arrButtons.Count = 0 Then
            WriteSpecialTrace("LED_ID: " & CStr(nDevice) & " can not find in Config for this Model !", Color.Red)
        End If

        If arrButtons.Count > 0 Then
            For i As Integer = 0 To arrButtons.Count - 1
                Dim btn As Button = CType(arrButtons(i), Button)
                btn.BackColor = Color.FromArgb(nAlpha, 0, 0, 0)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Paints every preview button alike. By default they are opaque black, so every LED looks off;
    ''' with bOn True the alpha is 0, so every LED looks fully lit under the same alpha rule as
    ''' SetLedLight.
    ''' </summary>
    Private Sub SetDefault(Optional ByVal bOn As Boolean = False)
        Dim clr As Color
        If bOn = False Then
            clr = Color.FromArgb(255, 0, 0, 0)
        Else
            clr = Color.FromArgb(0, 0, 0, 0)
        End If

        btnDisplay.BackColor = clr
        b1.BackColor = clr
        b2.BackColor = clr
        b3.BackColor = clr
        b4.BackColor = clr
        b5.BackColor = clr
        b6.BackColor = clr
        b7.BackColor = clr
        b8.BackColor = clr
        b9.BackColor = clr
        b10.BackColor = clr
        b11.BackColor = clr
        b12.BackColor = clr
        bColor.BackColor = clr
        btnJoyTop.BackColor = clr
        btnJoyBottom.BackColor = clr
        btnColorLeft.BackColor = clr
        btnColorRight.BackColor = clr
        btnSoftKeysBar.BackColor = clr
        btnBackLine.BackColor = clr
        btnSoftKeys.BackColor = clr
        btnColorMusic.BackColor = clr
        bSl1.BackColor = clr
        bSl2.BackColor = clr
        bSl3.BackColor = clr
        bSl4.BackColor = clr
        bSR1.BackColor = clr
        bSR2.BackColor = clr
        bSR3.BackColor = clr
        bSR4.BackColor = clr
    End Sub

#End Region

#Region "Events"

    ''' <summary>
    ''' Plays the list from the top on the UI thread. Each row is selected, passed to SetAllParams
    ''' and rendered, with DoEvents between steps so the view repaints and input such as Stop is
    ''' handled. REPEAT rows (ID 5) move the loop index back. Play and Stop swap their enabled state
    ''' for the run and swap back at the end.
    ''' </summary>
    Private Sub btnPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlay.Click

        If IsNothing(cmbModel.Text) = True OrElse cmbModel.Text.Length = 0 Then
            MsgBox("Please Select Telephone Model, or Create New and select it", MsgBoxStyle.Exclamation, "BLE Editor")
            Exit Sub
        End If

        ' The selection handler is detached while rows are selected in code, so moving through the
        ' list does not run it; it is attached again after the loop.
        RemoveHandler lvBleCommands.SelectedIndexChanged, AddressOf lvBleCommands_SelectedIndexChanged

        btnPlay.Enabled = False
        btnStop.Enabled = True
        bStop_ = False
        WriteSpecialTrace("--- Begin Play ---", Color.Green)

        Dim nSkeepCount As Integer = -1
        For i As Integer = 0 To lvBleCommands.Items.Count - 1

            ' Stop is read only between commands, so the current command, including its delay or
            ' fade, finishes first. The flag is also reset when Play starts, so a Stop during the
            ' last command does not end the next Play.
            If bStop_ = True Then
                bStop_ = False
                Exit For
            End If

            Dim lvi As ListViewItem = lvBleCommands.Items(i)
            lvi.Selected = True
            lvi.Focused = True
            lvi.EnsureVisible()

            System.Windows.Forms.Application.DoEvents()

            Call SetAllParams(lvi)

            System.Windows.Forms.Application.DoEvents()
            Call renderitem(lvi)
            System.Windows.Forms.Application.DoEvents()

            Dim iIdCommand As Object = lvi.Tag

            If iIdCommand = 5 Then
                If chbSkeepRepeat.Checked = False Then
                    ' If column 2 is missing, nSkeepLine stays 0, which matches no line total, so
                    ' the REPEAT is reported and skipped.
                    Dim nSkeepLine As Object = 0
                    Try
                        nSkeepLine = lvi.SubItems(2).Text
                    Catch ex As Exception

                    End Try

                    ' A value of -1 means no repeat is in progress, so the count is read from
                    ' column 3 of the REPEAT row on its first visit; a stored 0 is taken as 2.
                    If nSkeepCount = -1 Then
                        nSkeepCount = CInt(lvi.SubItems(3).Text)
                        If nSkeepCount = 0 Then
                            nSkeepCount = 2
                        End If
                    End If

                    ' Worked run with a count of 2: the first visit jumps back and leaves 1, the
                    ' second jumps back and leaves 0, and the third skips the jump and leaves -1.
                    ' Play then continues past the row, and the next REPEAT reads its own count. A
                    ' count of N gives N jumps. The counter is shared by all REPEAT rows and
                    ' resets only when used up.
                    If nSkeepCount > 0 Then
                        ' nSkeepLine is a line total counted from the top of the list, not an
                        ' offset from the REPEAT row. The returned index goes into i and Next adds
                        ' one, so playback resumes at the command after the one whose running
                        ' total matches. A total that matches none skips this REPEAT and unsets
                        ' the counter.
                        i = GetSkeepCommandsCount(CInt(nSkeepLine))
                        If i = -1 Then
                            WriteSpecialTrace("Wrong Skeep Count!!! Command REPEAT - Skeeped!!!", Color.Red)
                            i = lvi.Index
                            nSkeepCount = 0
                        End If
                    End If
                    nSkeepCount -= 1
                End If
            End If
        Next

        btnPlay.Enabled = True
        btnStop.Enabled = False
        WriteSpecialTrace("--- End Play ---", Color.Green)

        AddHandler lvBleCommands.SelectedIndexChanged, AddressOf lvBleCommands_SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Moves or copies the dropped row by inserting a new row with the same Tag and sub-item texts,
    ''' then removing the original for a move. A move down inserts after the target and a move up
    ''' inserts before it: with rows A, B, C, dragging A onto C gives B, C, A, and dragging C onto A
    ''' gives C, A, B. A copy always goes before the target. Dropping outside any row does nothing.
    ''' </summary>
    Private Sub lvBleCommands_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lvBleCommands.DragDrop
        If e.Data.GetDataPresent(GetType(ListViewItem)) Then
            If e.Effect = DragDropEffects.Move OrElse e.Effect = DragDropEffects.Copy Then
                Dim draggedItem As ListViewItem = DirectCast(e.Data.GetData(GetType(ListViewItem)), ListViewItem)
                Dim targetItem As ListViewItem = lvBleCommands.GetItemAt(lvBleCommands.PointToClient(New Point(e.X, e.Y)).X, lvBleCommands.PointToClient(New Point(e.X, e.Y)).Y)

                If IsNothing(targetItem) = True Then Exit Sub

                Dim nIndex As Integer = targetItem.Index
                Dim newitem As ListViewItem = Nothing

                If e.Effect <> DragDropEffects.Copy Then
                    If draggedItem.Index > targetItem.Index Then
                        newitem = lvBleCommands.Items.Insert(nIndex, (nIndex + 1).ToString)
                    Else
                        newitem = lvBleCommands.Items.Insert(nIndex + 1, (nIndex + 2).ToString)
                    End If
                Else
                    If draggedItem.Index > targetItem.Index Then
                        newitem = lvBleCommands.Items.Insert(nIndex, (nIndex + 1).ToString)
                    Else
                        newitem = lvBleCommands.Items.Insert(nIndex, (nIndex + 1).ToString)
                    End If
                End If

                ' Sub-item 0 is the row text holding the row number, so copying starts at 1 and
                ' the numbers are rewritten afterwards.
                newitem.Tag = draggedItem.Tag

                For i As Integer = 1 To draggedItem.SubItems.Count - 1
                    newitem.SubItems.Add(draggedItem.SubItems(i).Text)
                Next

                If e.Effect <> DragDropEffects.Copy Then
                    lvBleCommands.Items.Remove(draggedItem)
                End If

                newitem.Focused = True
                newitem.Selected = True
                newitem.EnsureVisible()

                ' Row text is the 1-based position, rewritten after every drop so that it follows
                ' the new order.
                For i As Integer = 0 To lvBleCommands.Items.Count - 1
                    lvBleCommands.Items(i).Text = CStr(i + 1)
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Bit 8 of KeyState is the Ctrl key, which turns a move into a copy. The row under the pointer
    ''' is selected with the selection handler detached, so hovering does not run it.
    ''' </summary>
    Private Sub lvBleCommands_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lvBleCommands.DragOver
        e.Effect = DragDropEffects.Move
        If (e.KeyState And 8) = 8 Then
            e.Effect = DragDropEffects.Copy
        End If
        ' Is there a non-dragged item under the mouse? 
        Dim targetItem As ListViewItem = lvBleCommands.GetItemAt(lvBleCommands.PointToClient(New Point(e.X, e.Y)).X, lvBleCommands.PointToClient(New Point(e.X, e.Y)).Y)

        If IsNothing(targetItem) = True Then Exit Sub

        RemoveHandler lvBleCommands.SelectedIndexChanged, AddressOf lvBleCommands_SelectedIndexChanged
        targetItem.Selected = True ' select it 
        AddHandler lvBleCommands.SelectedIndexChanged, AddressOf lvBleCommands_SelectedIndexChanged

        If e.Data.GetDataPresent(GetType(ListViewItem)) Then
            Dim draggedItem As ListViewItem = DirectCast(e.Data.GetData(GetType(ListViewItem)), ListViewItem)
            If (draggedItem.Index = targetItem.Index) Then
                e.Effect = DragDropEffects.None ' prevent dropping on self
            End If
        End If

    End Sub

    ''' <summary>
    ''' Delete removes rows through DeleteItem, and any exception it raises is discarded.
    ''' </summary>
    Private Sub lvBleCommands_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lvBleCommands.KeyDown
        If e.KeyCode = Keys.Delete Then
            Try
                Call DeleteItem()
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' On load, every preview button starts opaque black. The command picker fills from
    ''' Commands.xml and the model list from ModelsDb.xml, both in the program's folder, and a file
    ''' path given on the command line is opened. The models path is kept in btnSaveConfig.Tag and
    ''' the models document in btnAddNewModel.Tag, where the form's other handlers can reach them.
    ''' </summary>
    Private Sub BLEEditorForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetDefault()

        Dim pathConfig As String = System.Windows.Forms.Application.StartupPath
        pathConfig += "\Commands.xml"

        Dim fiConfig As New System.IO.FileInfo(pathConfig)
        If fiConfig.Exists = True Then
            Dim XmlConfig As New Xml.XmlDocument
            ' With no resolver, external resources the file refers to, such as a DTD, are not
            ' fetched during loading.
            XmlConfig.XmlResolver = Nothing
            XmlConfig.Load(pathConfig)
            Dim xmlCommandsNode As Xml.XmlElement = XmlConfig.Item("Commands")

            For h As Integer = 0 To xmlCommandsNode.ChildNodes.Count - 1
                Dim xmlCommandNode As Xml.XmlElement = CType(xmlCommandsNode.ChildNodes.Item(h), Xml.XmlElement)

                ' Each child of Commands must be an element with ID and Name attributes; the
                ' picker entry reads "ID - Name".
                Me.cbCommand.Items.Add(xmlCommandNode.Attributes("ID").Value + " - " + xmlCommandNode.Attributes("Name").Value)
            Next
        End If

        Dim pathModels As String = System.Windows.Forms.Application.StartupPath
        pathModels += "\ModelsDb.xml"

        Me.btnSaveConfig.Tag = pathModels

        Dim fiModels As New System.IO.FileInfo(pathModels)
        If fiModels.Exists = True Then
            Dim XmlModels As New Xml.XmlDocument
            XmlModels.XmlResolver = Nothing
            XmlModels.Load(pathModels)
            Me.btnAddNewModel.Tag = XmlModels
            Dim xmlModelsNode As Xml.XmlElement = XmlModels.Item("Models")

            For h As Integer = 0 To xmlModelsNode.ChildNodes.Count - 1
                Dim xmlModelNode As Xml.XmlElement = CType(xmlModelsNode.ChildNodes.Item(h), Xml.XmlElement)

                Me.cmbModel.Items.Add(xmlModelNode.Attributes("Name").Value)
            Next
        Else
            ' A missing models file is created at once with an empty Models root, so
            ' btnAddNewModel.Tag holds a document on both branches.
            Dim XmlModels As New Xml.XmlDocument
            Dim xmlModelsNode As Xml.XmlElement = XmlModels.CreateElement("Models")
            XmlModels.AppendChild(xmlModelsNode)
            XmlModels.Save(pathModels)
            Me.btnAddNewModel.Tag = XmlModels
        End If

        ' Command() returns the raw command-line text. Surrounding quotes and then spaces are
        ' trimmed so that one quoted path can be opened. A failure while loading the file is
        ' ignored.
        If Command() <> String.Empty Then
            Dim strPath As String = Command()
            strPath = strPath.Trim(ControlChars.Quote)
            strPath = strPath.Trim()
            Try
                Call LoadBleFile(strPath)
            Catch ex As Exception
            End Try
        End If

    End Sub

#End Region

End Class
