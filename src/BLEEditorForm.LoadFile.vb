' Reads a binary command file into the form's list views and looks up command names and
' descriptions in a Commands.xml file in the application's startup folder. LoadBleFile reads an
' Int32 version, then a run of records. For each record it adds a row whose Tag holds the command
' ID and whose subitems show the name from GetCommandNameByID and the decoded parameters. LED IDs
' found in records are gathered by AddUniqLedId into two lists, one for plain LEDs and one for
' colour LEDs, and these fill lvLeds and lvColorLeds once the whole file has been read.
Imports System.IO
Imports System.Xml

Partial Public Class BLEEditorForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Scans the children of Commands for the one whose ID attribute, read as hexadecimal, equals
    ''' nID, and returns the ID text as written plus " - " plus its Name. For example, ID "0A"
    ''' matches nID 10 and gives "0A - " followed by the name. The result is empty if the file is
    ''' missing or nothing matches. The XML is reloaded on every call, so LoadBleFile reads it once
    ''' per record.
    ''' </summary>
    Function GetCommandNameByID(ByVal nID As Integer) As String

        Dim sNameReturn As String = ""
        Dim file As FileInfo
        Dim sPath As String = Application.StartupPath

        sPath = sPath + "\Commands.xml"

        file = New FileInfo(sPath)

        If file.Exists Then
            Dim xmlDoc As XmlDocument
            Dim xmlCommands As XmlElement

            xmlDoc = New XmlDocument
            xmlDoc.Load(sPath)
            xmlCommands = xmlDoc.Item("Commands")

            For i As Integer = 0 To xmlCommands.ChildNodes.Count - 1
                Dim xmlCommand As XmlElement = xmlCommands.ChildNodes.Item(i)
                Dim sID As String = xmlCommand.Attributes("ID").Value
                Dim nIDReaded As Integer = -1

                ' HexNumber means an ID of "10" in the file stands for 16, not 10. An ID that is
                ' not hexadecimal throws FormatException to the caller.
                nIDReaded = Integer.Parse(sID, Globalization.NumberStyles.HexNumber)

                If nIDReaded = nID Then

                    sNameReturn = xmlCommand.Attributes("ID").Value + " - " + xmlCommand.Attributes("Name").Value
                    Exit For
                End If

            Next
        End If

        Return sNameReturn

    End Function

    ''' <summary>
    ''' Does the same lookup as GetCommandNameByID but returns the Description attribute. It also
    ''' appends each child of the matching command's params element to the caller's lists, Name to
    ''' arrParam and Description to arrDes, in document order, so index n in both lists describes
    ''' the same parameter. The lists are not cleared here, so callers need to pass empty ones. If
    ''' nothing matches, both lists stay unchanged and the result is empty.
    ''' </summary>
    Function GetCommandDescriptionByID(ByVal nID As Integer, ByVal arrParam As ArrayList, ByVal arrDes As ArrayList) As String

        Dim sDescriptionReturn As String = ""
        Dim file As FileInfo
        Dim sPath As String = Application.StartupPath

        sPath = sPath + "\Commands.xml"

        file = New FileInfo(sPath)

        If file.Exists Then
            Dim xmlDoc As XmlDocument
            Dim xmlCommands As XmlElement

            xmlDoc = New XmlDocument
            xmlDoc.Load(sPath)
            xmlCommands = xmlDoc.Item("Commands")

            For i As Integer = 0 To xmlCommands.ChildNodes.Count - 1
                Dim xmlCommand As XmlElement = xmlCommands.ChildNodes.Item(i)
                Dim sID As String = xmlCommand.Attributes("ID").Value
                Dim nIDReaded As Integer = -1

                nIDReaded = Integer.Parse(sID, Globalization.NumberStyles.HexNumber)

                If nIDReaded = nID Then
                    sDescriptionReturn = xmlCommand.Attributes("Description").Value

                    Dim xmlParams As XmlElement
                    ' A matching command is expected to contain a params element, because its
                    ' children are read straight away.
                    xmlParams = xmlCommand.Item("params")

                    For n As Integer = 0 To xmlParams.ChildNodes.Count - 1
                        Dim xmlParam As XmlElement = xmlParams.ChildNodes.Item(n)
                        arrParam.Add(xmlParam.Attributes("Name").Value)
                        arrDes.Add(xmlParam.Attributes("Description").Value)
                    Next

                    Exit For
                End If

            Next
        End If

        Return sDescriptionReturn
    End Function

    ''' <summary>
    ''' A linear search keeps arrl free of duplicates and keeps first-seen order. For example,
    ''' adding 3, 5 and then 3 leaves the list as 3, 5.
    ''' </summary>
    Sub AddUniqLedId(ByRef arrl As ArrayList, ByVal nLedId As Integer)

        Dim bAlreadyExists As Boolean = False
        For i As Integer = 0 To arrl.Count - 1
            Dim nId As Integer = arrl(i)

            If nId = nLedId Then
                bAlreadyExists = True
                Exit For
            End If
        Next

        If bAlreadyExists = False Then
            arrl.Add(nLedId)
        End If


    End Sub

    Sub LoadBleFile(ByVal sPathToFile As String)
        ' The path is stored before the open is tried, so it is kept even when opening fails
        ' below.
        sFileName = sPathToFile

        Dim binRead As BinaryReader
        Dim file As FileInfo


        file = New FileInfo(sPathToFile)
        ' Drops the extension, e.g. "show.ble" becomes "show". The title adds ".ble" back whatever
        ' the real extension was.
        sFileNameShort = Path.GetFileNameWithoutExtension(file.Name)


        Dim fileStream As FileStream
        Try
            ' Any exception from opening shows the message and returns before the menus, list or
            ' title are changed, so the previous file's view stays.
            fileStream = file.OpenRead
        Catch ex As Exception
            MsgBox("File is locked by enather process", MsgBoxStyle.Exclamation)
            Exit Sub
        End Try

        SaveToolStripMenuItem.Enabled = True
        SaveAsToolStripMenuItem.Enabled = True

        lvBleCommands.Items.Clear()
        ' The encoding only matters for string reads. Everything read here is a little-endian
        ' Int32.
        binRead = New BinaryReader(fileStream, System.Text.Encoding.Unicode)

        ' The first four bytes are the version. It is shown in the title and in tbVersion but does
        ' not change how records are decoded.
        Dim nBleFileVersion As Integer = binRead.ReadInt32

        Me.Text = "BLE Editor : File Version: " & nBleFileVersion & "  " & sFileNameShort & ".ble"
        tbVersion.Text = nBleFileVersion


        Dim lvi As ListViewItem

        Dim nRow As Integer = 0


        Dim arrLedIDs As New ArrayList
        Dim arrColorLedIDs As New ArrayList

        Dim cmd As Integer
        Dim nDelay As Integer
        Dim LedColor As Integer
        Dim LedDimmer As Integer
        Dim LedId As Integer

        Dim nR, nG, nB, nTime, nMode As Integer
        Dim nLines, nRepeat As Integer

        Dim ReadedValue As Integer

        ' Each record is an Int32 command ID followed by a fixed count of Int32 parameters set by
        ' that ID. A record cut short at the end of the file makes ReadInt32 throw
        ' EndOfStreamException, and the file is closed before that goes on to the caller.
        Try
            ' The loop stops only when the position lands exactly on the file length after a whole
            ' record.
            While fileStream.Position <> file.Length
                cmd = binRead.ReadInt32

                nRow += 1

                ' The first column is a 1-based row number. The raw command ID goes in Tag so the
                ' row can be identified without parsing its text.
                lvi = lvBleCommands.Items.Add(nRow)
                lvi.Tag = cmd
                lvi.SubItems.Add(GetCommandNameByID(cmd))
                ' Parameter counts per ID are as follows. 1 has none. 3, 8, 10, 12, 13, 14 and 16
                ' have one. 2, 5 and 9 have two. 4 and 15 have three. 7 has four. 6 has six.
                Select Case cmd

                    Case 8 'Change color
                        LedColor = binRead.ReadInt32
                        lvi.SubItems.Add(LedColor)

                        ' The colour commands 6, 7 and 8 add their first parameter to the
                        ' colour-LED list. Commands 2 and 4 add theirs to the plain LED list.
                        AddUniqLedId(arrColorLedIDs, LedColor)

                    Case 6 'Color fade
                        LedColor = binRead.ReadInt32
                        nR = binRead.ReadInt32
                        nG = binRead.ReadInt32
                        nB = binRead.ReadInt32
                        nTime = binRead.ReadInt32
                        nMode = binRead.ReadInt32

                        lvi.SubItems.Add(LedColor)
                        lvi.SubItems.Add(nR)
                        lvi.SubItems.Add(nG)
                        lvi.SubItems.Add(nB)
                        lvi.SubItems.Add(nTime)
                        lvi.SubItems.Add(nMode)

                        AddUniqLedId(arrColorLedIDs, LedColor)


                    Case 5 'REPEAT
                        nLines = binRead.ReadInt32
                        nRepeat = binRead.ReadInt32
                        lvi.SubItems.Add(nLines)
                        lvi.SubItems.Add(nRepeat)

                    Case 4 'blink
                        LedId = binRead.ReadInt32
                        LedDimmer = binRead.ReadInt32
                        nTime = binRead.ReadInt32
                        lvi.SubItems.Add(LedId)
                        lvi.SubItems.Add(LedDimmer)
                        lvi.SubItems.Add(nTime)

                        AddUniqLedId(arrLedIDs, LedId)

                    Case 3 'wait
                        nDelay = binRead.ReadInt32
                        lvi.SubItems.Add(nDelay)

                    Case 2 'change 1 led
                        LedId = binRead.ReadInt32
                        LedDimmer = binRead.ReadInt32
                        lvi.SubItems.Add(LedId)
                        lvi.SubItems.Add(LedDimmer)
                        AddUniqLedId(arrLedIDs, LedId)

                    Case 7 'FADE ALL COLOR IC
                        LedColor = binRead.ReadInt32
                        nR = binRead.ReadInt32
                        nG = binRead.ReadInt32
                        nB = binRead.ReadInt32


                        lvi.SubItems.Add(LedColor)
                        lvi.SubItems.Add(nR)
                        lvi.SubItems.Add(nG)
                        lvi.SubItems.Add(nB)

                        AddUniqLedId(arrColorLedIDs, LedColor)

                    Case 1 'delay
                        '' nothing to do


                    Case 14 'goto
                        ReadedValue = binRead.ReadInt32
                        lvi.SubItems.Add(ReadedValue)

                    Case 13 'if
                        ReadedValue = binRead.ReadInt32
                        lvi.SubItems.Add(ReadedValue)

                    Case 12 'if not
                        ReadedValue = binRead.ReadInt32
                        lvi.SubItems.Add(ReadedValue)

                    Case 10 'random
                        ReadedValue = binRead.ReadInt32
                        lvi.SubItems.Add(ReadedValue)

                    Case 9 ' vars
                        ReadedValue = binRead.ReadInt32
                        Dim ReadedValue2 = binRead.ReadInt32
                        lvi.SubItems.Add(ReadedValue)
                        lvi.SubItems.Add(ReadedValue2)

                    Case 15 'fade

                        Dim iLed1 As Integer = binRead.ReadInt32
                        Dim iLed2 As Integer = binRead.ReadInt32
                        Dim iLedStep As Integer = binRead.ReadInt32

                        lvi.SubItems.Add(iLed1)
                        lvi.SubItems.Add(iLed2)
                        lvi.SubItems.Add(iLedStep)

                    Case 16 'fade

                        Dim iLed1 As Integer = binRead.ReadInt32
                        lvi.SubItems.Add(iLed1)
                    Case Else
                        ' An unknown ID reads no parameters, so the next Int32 is taken as the
                        ' following command ID. Rows after this one may therefore be decoded from
                        ' the wrong offsets, which the marker text warns about.
                        lvi.SubItems.Add("UNKNOWN!!! Error afrer")
                End Select
            End While
        Catch
            ' Closing the reader also closes fileStream. Rows already added stay in the list, but
            ' the LED lists, play button and selection are not updated before the exception goes
            ' on.
            binRead.Close()
            Throw
        End Try

        ' The LED lists are rebuilt only after every record has been read. Each distinct ID gets
        ' one row, in first-seen order, with its description beside it.
        lvLeds.Items.Clear()
        For i As Integer = 0 To arrLedIDs.Count - 1
            Dim lvi2 As ListViewItem = lvLeds.Items.Add(arrLedIDs.Item(i))
            lvi2.SubItems.Add(GetLedDescriptionByID(arrLedIDs.Item(i)))
        Next

        lvColorLeds.Items.Clear()
        For i As Integer = 0 To arrColorLedIDs.Count - 1
            Dim lvi2 As ListViewItem = lvColorLeds.Items.Add(arrColorLedIDs.Item(i))
            lvi2.SubItems.Add(GetColorLedDescriptionByID(arrColorLedIDs.Item(i)))

        Next

        ' Play is enabled only after a complete read.
        btnPlay.Enabled = True

        binRead.Close()
        fileStream.Close()

        ' Failures while focusing or selecting the first row are swallowed so they cannot undo a
        ' load that has already finished.
        Try
            If lvBleCommands.Items.Count > 0 Then
                lvBleCommands.Focus()

                lvBleCommands.Items(0).Focused = True
                lvBleCommands.Items(0).EnsureVisible()
                lvBleCommands.Items(0).Selected = True

            End If
        Catch ex As Exception

        End Try
        ' Add New is enabled last, after the selection attempt, whether or not that attempt
        ' succeeded.
        btnAddNew.Enabled = True
    End Sub

    ''' <summary>
    ''' Empties the description and all six parameter boxes and labels, and disables the boxes and
    ''' the colour button, so no value from a previously selected command stays editable.
    ''' </summary>
    Private Sub DisableAllParamControls()
        btnColor.Enabled = False
        tbDescription.Text = ""
        tbP1.Enabled = False
        tbP1.Text = ""
        lP1.Text = ""
        tbP2.Enabled = False
        tbP2.Text = ""
        lP2.Text = ""
        tbP3.Enabled = False
        tbP3.Text = ""
        lP3.Text = ""
        tbP4.Enabled = False
        tbP4.Text = ""
        lP4.Text = ""
        tbP5.Enabled = False
        tbP5.Text = ""
        lP5.Text = ""
        tbP6.Enabled = False
        tbP6.Text = ""
        lP6.Text = ""
    End Sub

End Class
