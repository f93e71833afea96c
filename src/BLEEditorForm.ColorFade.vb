' Fades a button's background from its current colour to a target colour on the UI thread. The
' same form code also opens .ble files and maps LED ids typed in the form's text boxes to fixed
' labels. spillOverColor loads the shared fields StartR/G/B, EndR/G/B and timeToSleepInMC, then
' hands off to forMaxValue when any channel rises, or to forMinValue when none does. Each of those
' first calls its countTransaction function, which replays the same loop on copies of the fields
' to count passes, and then runs the loop, painting after each pass. Because every step reads and
' writes those fields, one fade must end before another begins.
Partial Public Class BLEEditorForm
    Inherits System.Windows.Forms.Form

#Region "Service methods"

    ''' <summary>
    ''' This method make a smut effect with button
    ''' </summary>
    ''' <param name="bttControl">Transmit button for effect</param>
    ''' <param name="colorR">Value of RED color</param>
    ''' <param name="colorG">Vale of GREEN color</param>
    ''' <param name="colorB">Value of BLUE color</param>
    ''' <param name="atimeToSleepInMC">Period of smut effect</param>
    Public Sub spillOverColor(ByRef bttControl As System.Windows.Forms.Button, ByVal colorR As Integer, ByVal colorG As Integer, ByVal colorB As Integer, ByVal atimeToSleepInMC As Integer)

        ' The period goes into the shared field because forMaxValue and forMinValue read it from
        ' there, not from a parameter.
        timeToSleepInMC = atimeToSleepInMC

        ' These shared fields are moved pass by pass by the fade loop, so after a fade they no
        ' longer hold the button's original colour.
        StartR = bttControl.BackColor.R
        StartG = bttControl.BackColor.G
        StartB = bttControl.BackColor.B

        EndR = colorR
        EndG = colorG
        EndB = colorB

        ' Color equality also compares the named or system colour state, not only RGB, so a button
        ' with a named colour is not equal to the same RGB made by FromArgb. When it is equal, the
        ' caller waits the whole period and the fade below then takes a single pass with no
        ' pause. colorR, colorG and colorB must each be 0 to 255 or FromArgb throws.
        If bttControl.BackColor = Color.FromArgb(EndR, EndG, EndB) Then
            System.Threading.Thread.Sleep(atimeToSleepInMC)
            timeToSleepInMC = 0
        End If

        Dim diffMax As Integer
        Dim diffMin As Integer

        Dim diffR As Integer
        Dim diffG As Integer
        Dim diffB As Integer

        ' The differences are taken before the Start fields are changed below, so they hold the
        ' true signed change per channel; for example, start 40 and end 240 give diffR 200.
        diffR = EndR - StartR
        diffG = EndG - StartG
        diffB = EndB - StartB

        Dim list As New List(Of Integer)

        If EndR = StartR Then
            StartR = StartR + 1
        End If
        If EndG = StartG Then
            StartG = StartG + 1
        End If
        If EndB = StartB Then
            StartB = StartB + 1
        End If

        ' -1 marks a channel with no change. The fade loops never step a channel at -1, and it is
        ' given its target either by the paint step or by the first branch of the loop.
        If diffR = 0 Then
            StartR = -1
        End If
        If diffG = 0 Then
            StartG = -1
        End If
        If diffB = 0 Then
            StartB = -1
        End If

        list.Add(diffR)
        list.Add(diffG)
        list.Add(diffB)

        ' After sorting, the last item is the largest signed change and the first item is the
        ' smallest.
        list.Sort()

        diffMax = list(list.Count - 1)

        ' If any channel rises, forMaxValue runs, and any falling channel is set straight to its
        ' target on the first pass. Only when no channel rises does forMinValue step the falling
        ' channels down.
        If diffMax <= 0 Then
            diffMin = list(0)

            forMinValue(diffMin, bttControl)

        Else
            forMaxValue(diffMax, bttControl)
        End If

    End Sub

    ''' <summary>
    ''' Back effect spillOverColor(...), transmit button to BACKCOLOR end color
    ''' </summary>
    ''' <param name="MaxValue">Largest difference between end and start color components</param>
    ''' <param name="bttControl">Button for effect</param>
    Public Sub forMaxValue(ByVal MaxValue As Integer, ByRef bttControl As System.Windows.Forms.Button)


        ' This is the step size per pass. The division is floating point, and the result is
        ' rounded half to even when stored: 200 / (1000 / 100) = 20, while 25 / 10 = 2.5 becomes
        ' 2. A period under 100 ms takes a single step.
        Dim nStep As Integer = (MaxValue / (Math.Max(timeToSleepInMC, 100) / 100))
        ' Rounding can give 0 for a small rise over a long period, such as 4 over 1000 ms (0.4),
        ' so the step is held at 1 or more to keep the loop moving.
        If nStep < 1 Then
            nStep = 1
        End If

        Dim bFadeR As Boolean
        Dim bFadeG As Boolean
        Dim bFadeB As Boolean

        ' The period is spread over the passes. For example, a rise of 200 over a period of 1000
        ' gives nStep 20, which means 11 passes and a pause of 90 ms each.
        Dim nSleep As Integer = Math.Max(timeToSleepInMC, 0) \ countTransactionMAXValue(nStep)

        bFadeR = True
        bFadeG = True
        bFadeB = True

        ' The loop ends once all three flags are false. Each flag clears when its channel is -1,
        ' sits on its target, was above it, or hits 255. The order R, B, G has no effect, since
        ' the channels never read each other.
        While bFadeR Or bFadeG Or bFadeB

            ' A channel above its target either overshot on the last pass or was falling from the
            ' start. Either way it is snapped to the target and stops.
            If StartR > EndR Then
                StartR = EndR
                bFadeR = False
            Else
                ' A channel that passes its target is set back to it on the next pass, so one
                ' frame can show up to nStep - 1 beyond the target, never above 255.
                If StartR <> -1 AndAlso StartR <> EndR Then
                    StartR = StartR + nStep
                Else : bFadeR = False
                End If

                If StartR > 255 Then
                    StartR = 255
                    bFadeR = False
                End If
            End If

            If StartB > EndB Then
                StartB = EndB
                bFadeB = False
            Else
                If StartB <> -1 AndAlso StartB <> EndB Then
                    StartB = StartB + nStep
                Else
                    bFadeB = False
                End If

                If StartB > 255 Then
                    StartB = 255
                    bFadeB = False
                End If
            End If

            If StartG > EndG Then
                StartG = EndG
                bFadeG = False
            Else
                If StartG <> -1 AndAlso StartG <> EndG Then
                    StartG = StartG + nStep
                Else
                    bFadeG = False
                End If

                If StartG > 255 Then
                    StartG = 255
                    bFadeG = False
                End If
            End If


            ' The whole fade runs on the UI thread, so DoEvents lets the form handle pending
            ' messages between passes, including drawing the new colour. Without it, Thread.Sleep
            ' would hold the form frozen.
            Application.DoEvents()

            Dim colorList As New List(Of Integer)

            colorList.Add(StartR)
            colorList.Add(StartG)
            colorList.Add(StartB)

            ' A channel still at -1 is never moved by this loop. It started at its target, so it is
            ' drawn with that.
            For i As Integer = 0 To 2
                If colorList(i) = -1 Then
                    colorList(i) = {EndR, EndG, EndB}(i)
                End If
            Next

            bttControl.BackColor = Color.FromArgb(colorList(0), colorList(1), colorList(2))

            ' nSleep can be 0, for example when spillOverColor has already slept the full period,
            ' and then the passes run back to back.
            System.Threading.Thread.Sleep(nSleep)

        End While

    End Sub

    ''' <summary>
    ''' Back effect spillOverColor(...), transmit button to BACKCOLOR end color
    ''' </summary>
    ''' <param name="MinValue">Smallest difference between end and start color components</param>
    ''' <param name="bttControl">Button for effect</param>
    Public Sub forMinValue(ByVal MinValue As Integer, ByRef bttControl As System.Windows.Forms.Button)

        ' This uses the same scaling as forMaxValue but with a negative change: -150 over 500 ms
        ' gives -150 / 5 = -30, and -25 over 1000 ms gives -2.5, stored as -2.
        Dim nStep As Integer = (MinValue / (Math.Max(timeToSleepInMC, 100) / 100))
        ' A step of 0 would never move a channel, so the step is held at -1 or lower; for example,
        ' -4 over 1000 ms rounds to 0 and becomes -1.
        If nStep > -1 Then
            nStep = -1
        End If

        Dim bFadeR As Boolean
        Dim bFadeG As Boolean
        Dim bFadeB As Boolean

        bFadeR = True
        bFadeG = True
        bFadeB = True

        Dim nSleep As Integer

        ' With start 200, end 50 and step -30, the channel passes 170, 140, 110, 80 and 50, and a
        ' sixth pass stops it, so 500 ms gives 83 ms per pass.
        nSleep = Math.Max(timeToSleepInMC, 0) \ countTransactionMINValue(nStep)

        While bFadeR Or bFadeG Or bFadeB

            ' A channel below its target overshot on the last pass, was rising, or is -1 because
            ' it did not change. In each case it is set to its target and stops, so a -1 channel
            ' is painted with its target from the first pass.
            If StartR < EndR Then
                StartR = EndR
                bFadeR = False
            Else
                If StartR <> -1 AndAlso StartR <> EndR Then
                    StartR = StartR + nStep
                Else : bFadeR = False
                End If

                ' A fall past 0 is clamped in the same pass, so FromArgb never gets a negative
                ' value. One frame can show up to one step below the target before the next pass
                ' sets it back.
                If StartR < 0 Then
                    StartR = 0
                    bFadeR = False
                End If
            End If

            If StartB < EndB Then
                StartB = EndB
                bFadeB = False
            Else
                If StartB <> -1 AndAlso StartB <> EndB Then
                    StartB = StartB + nStep
                Else
                    bFadeB = False
                End If

                If StartB < 0 Then
                    StartB = 0
                    bFadeB = False
                End If
            End If

            If StartG < EndG Then
                StartG = EndG
                bFadeG = False
            Else
                If StartG <> -1 AndAlso StartG <> EndG Then
                    StartG = StartG + nStep
                Else
                    bFadeG = False
                End If

                If StartG < 0 Then
                    StartG = 0
                    bFadeG = False
                End If
            End If


            Application.DoEvents()

            Dim colorList As New List(Of Integer)

            colorList.Add(StartR)
            colorList.Add(StartG)
            colorList.Add(StartB)

            For i As Integer = 0 To 2
                If colorList(i) = -1 Then
                    colorList(i) = 0
                End If
            Next

            bttControl.BackColor = Color.FromArgb(colorList(0), colorList(1), colorList(2))

            System.Threading.Thread.Sleep(nSleep)

        End While

    End Sub

    ''' <summary>
    ''' Counts the passes forMinValue will take with this step by running its loop on local copies
    ''' of the shared start and end values, without painting or sleeping. The loop body always runs
    ''' at least once, so the count is at least 1 and the division in forMinValue is never by zero.
    ''' It must run before forMinValue changes the Start fields.
    ''' </summary>
    Public Function countTransactionMINValue(ByVal nStep As Integer) As Integer

        Dim count As Integer = 0
        Dim bFadeR As Boolean
        Dim bFadeG As Boolean
        Dim bFadeB As Boolean
        Dim EndRT As Integer = EndR
        Dim EndGT As Integer = EndG
        Dim EndBT As Integer = EndB

        Dim startRT As Integer = StartR
        Dim startGT As Integer = StartG
        Dim startBT As Integer = StartB

        bFadeR = True
        bFadeG = True
        bFadeB = True

        While bFadeR Or bFadeG Or bFadeB

            If startRT < EndRT Then
                startRT = EndRT
                bFadeR = False
            Else
                If startRT <> -1 AndAlso startRT <> EndRT Then
                    startRT = startRT + nStep
                Else : bFadeR = False
                End If

                If startRT < 0 Then
                    startRT = 0
                    bFadeR = False
                End If
            End If

            If startBT < EndBT Then
                startBT = EndBT
                bFadeB = False
            Else
                If startBT <> -1 AndAlso startBT <> EndBT Then
                    startBT = startBT + nStep
                Else
                    bFadeB = False
                End If

                If startBT < 0 Then
                    startBT = 0
                    bFadeB = False
                End If
            End If

            If startGT < EndGT Then
                startGT = EndGT
                bFadeG = False
            Else
                If startGT <> -1 AndAlso startGT <> EndGT Then
                    startGT = startGT + nStep
                Else
                    bFadeG = False
                End If

                If startGT < 0 Then
                    startGT = 0
                    bFadeG = False
                End If
            End If


            ' DoEvents here lets queued messages run during counting as well, although nothing is
            ' drawn.
            Application.DoEvents()


            count = count + 1
        End While


        Return count
    End Function

    ''' <summary>
    ''' Mirrors countTransactionMINValue for rising channels, clamping at 255 instead of 0. Its
    ''' count divides the period in forMaxValue, as in the 11 passes for a rise of 200 in steps of
    ''' 20.
    ''' </summary>
    Public Function countTransactionMAXValue(ByVal nStep As Integer) As Integer


        Dim count As Integer = 0
        Dim bFadeR As Boolean
        Dim bFadeG As Boolean
        Dim bFadeB As Boolean
        Dim EndRT As Integer = EndR
        Dim EndGT As Integer = EndG
        Dim EndBT As Integer = EndB

        Dim startRT As Integer = StartR
        Dim startGT As Integer = StartG
        Dim startBT As Integer = StartB

        bFadeR = True
        bFadeG = True
        bFadeB = True

        While bFadeR Or bFadeG Or bFadeB

            If startRT > EndRT Then
                startRT = EndRT
                bFadeR = False
            Else
                If startRT <> -1 AndAlso startRT <> EndRT Then
                    startRT = startRT + nStep
                Else : bFadeR = False
                End If

                If startRT > 255 Then
                    startRT = 255
                    bFadeR = False
                End If
            End If

            If startBT > EndBT Then
                startBT = EndBT
                bFadeB = False
            Else
                If startBT <> -1 AndAlso startBT <> EndBT Then
                    startBT = startBT + nStep
                Else
                    bFadeB = False
                End If

                If startBT > 255 Then
                    startBT = 255
                    bFadeB = False
                End If
            End If

            If startGT > EndGT Then
                startGT = EndGT
                bFadeG = False
            Else
                If startGT <> -1 AndAlso startGT <> EndGT Then
                    startGT = startGT + nStep
                Else
                    bFadeG = False
                End If

                If startGT > 255 Then
                    startGT = 255
                    bFadeG = False
                End If
            End If


            Application.DoEvents()


            count = count + 1
        End While


        Return count
    End Function

#End Region

#Region "Event handlers"

    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click
        ' Only files ending in .ble are listed, and the name is cleared so an earlier choice is
        ' not offered as the default.
        Me.OpenFileDialog1.Filter = "*.ble|*.ble"
        Me.OpenFileDialog1.FileName = ""
        ' LoadBleFile is called only when the user confirms the dialog; cancelling it does nothing
        ' here.
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.LoadBleFile(Me.OpenFileDialog1.FileName)
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Compares the id with the text typed in the two colour LED boxes as an exact, case-sensitive
    ''' string match, so text such as 05, or 5 with spaces, does not match 5. The left box is
    ''' checked first, so if both boxes hold the same id, ColorLeft wins; no match gives an empty
    ''' string.
    ''' </summary>
    Public Function GetColorLedDescriptionByID(ByVal nID As Integer) As String
        Dim sDescription As String = ""

        If Me.tbColorLeftLedId.Text.Equals(nID.ToString) Then
            Return "ColorLeft"
        End If

        If Me.tbColorRightLedId.Text.Equals(nID.ToString) Then
            Return "ColorRight"
        End If

        Return sDescription
    End Function

    ''' <summary>
    ''' Uses the same exact text match over the other LED id boxes in a fixed order. The first box
    ''' whose text equals the id decides the label, and an empty string means no box matched.
    ''' Negative ids are compared as text too, such as -3 against the text -3.
    ''' </summary>
    Public Function GetLedDescriptionByID(ByVal nID As Integer) As String
        Dim sDescription As String = ""

        If Me.tbDisplayLedId.Text.Equals(nID.ToString) Then
            Return "Display"
        End If

        If Me.tbSoftBarLedId.Text.Equals(nID.ToString) Then
            Return "SoftBar"
        End If

        If Me.tbColorMusicLedId.Text.Equals(nID.ToString) Then
            Return "Walkman (ColorMusic)"
        End If

        If Me.tbBackLinesLedId.Text.Equals(nID.ToString) Then
            Return "BackLines"
        End If

        If Me.tbSoftKeysLedId.Text.Equals(nID.ToString) Then
            Return "SoftKeys"
        End If

        If Me.tbJoyBarOneLedId.Text.Equals(nID.ToString) Then
            Return "JoyBar-Mode1-One"
        End If

        If Me.tbJoyBarTopLedId.Text.Equals(nID.ToString) Then
            Return "JoyBar-Mode2-Top"
        End If

        If Me.tbJoyBarBottomLedId.Text.Equals(nID.ToString) Then
            Return "JoyBar-Mode2-Bottom"
        End If

        If Me.tbM1TopLedId.Text.Equals(nID.ToString) Then
            Return "Keyboard-Mode1-Top"
        End If

        If Me.tbM1BottomLedId.Text.Equals(nID.ToString) Then
            Return "Keyboard-Mode1-Bottom"
        End If

        If Me.tbM2LeftLedId.Text.Equals(nID.ToString) Then
            Return "Keyboard-Mode2-Left"
        End If

        If Me.tbM2RightLedId.Text.Equals(nID.ToString) Then
            Return "Keyboard-Mode2-Right"
        End If

        If Me.tbM3OneLedId.Text.Equals(nID.ToString) Then
            Return "Keyboard-Mode3-One"
        End If

        Return sDescription

    End Function
End Class
