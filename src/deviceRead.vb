' Loads a device catalogue into the shared deviceArray from text files in the devices folder
' beside the executable. readAllFiles sizes the array and goes through a fixed list of subfolders.
' readDeviceTypes gives each .txt file the next slot by incrementing the shared deviceTypeCount,
' then reads one value per line from that line's first comma-separated field. readHubs fills slots
' the same way from .hub files but first restarts the counter at zero. The three process routines
' instead take the slot index from the file and overlay current figures onto that entry.
Imports Microsoft.VisualBasic.FileIO

Module deviceRead

    ''' <summary>
    ''' Rebuilds the catalogue from every device subfolder, in the fixed order listed below.
    ''' </summary>
    Public Sub readAllFiles()
        ' Without Preserve this discards all earlier entries and leaves indices 0 to 500. Because
        ' each reader increments the counter before writing, the first slot written is
        ' deviceTypeCount + 1, not 0.
        ReDim deviceArray(500)

        ' deviceTypeCount is not reset between folders, so indices run on from one folder to the
        ' next. For example, with the counter at 0 and four .txt files in 3x00, those files take
        ' slots 1 to 4 and the first 3x000 file takes slot 5. The file count each call returns is
        ' ignored here.
        readDeviceTypes("3x00")
        readDeviceTypes("3x000")
        readDeviceTypes("S3")
        readDeviceTypes("S4")
        readDeviceTypes("S4pt23")
        readDeviceTypes("S3pt23")
        readDeviceTypes("VA")

    End Sub

    ''' <summary>
    ''' Reads every .txt file in one devices subfolder into consecutive deviceArray slots and
    ''' returns the number of entries of any kind that the folder holds.
    ''' </summary>
    Private Function readDeviceTypes(subFolder As String) As Integer

        Dim files As String()

        Try
            ' Look in that folder for a list of all the other files:  '
            files = IO.Directory.GetFiles(Application.StartupPath + "\devices\" + subFolder)
        Catch ex As Exception
            ' End stops the whole application at once, so a missing folder never reaches the loop
            ' with files unassigned.
            MsgBox("Cannot open configuration files. The battery standby calculator will exit.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, _
                   "Battery Standby Calculator - Missing Configuration Files")
            End
        End Try

        For Each foundFile As String In files
            Dim fields As String()
            ' Only names ending in exactly ".txt" are parsed. Other files take no slot but still
            ' count in the returned length.
            If Microsoft.VisualBasic.Right(foundFile, 4) = ".txt" Then
                ' The slot is claimed before the file is opened, so a file that fails to read
                ' still uses up an index. Its inuse flag stays as it was, because that flag is set
                ' only after a complete block.
                deviceTypeCount += 1
                Try
                    Dim MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(foundFile)
                    MyReader.TextFieldType = FileIO.FieldType.Delimited
                    MyReader.SetDelimiters(",")
                    ' Each pass consumes one block of sixteen lines: one line that is thrown away,
                    ' then fifteen values. If a file holds more than one block, every block writes
                    ' the same slot, because the counter only moves per file.
                    While Not MyReader.EndOfData
                        ' Discards the first line of the block. This read sits outside the inner
                        ' Try, so a malformed first line is reported by the outer Catch and ends
                        ' reading of this file.
                        fields = MyReader.ReadFields
                        Try
                            ' Only fields(0) of each line is used, so anything after the first
                            ' comma on a line is ignored.
                            fields = MyReader.ReadFields
                            deviceArray(deviceTypeCount).treeViewCatagory = fields(0)
                            fields = MyReader.ReadFields
                            deviceArray(deviceTypeCount).treeViewRootHub = fields(0)
                            fields = MyReader.ReadFields

                            ' Compares the text with each entry of deviceClassificationStrings in
                            ' turn, and the first match sets the enum value. If two entries held
                            ' the same text, the earlier Case would always win.
                            Select Case fields(0)

                                Case deviceClassificationStrings(deviceClassification.MCP)
                                    deviceArray(deviceTypeCount).deviceClass = deviceClassification.MCP
                                Case deviceClassificationStrings(deviceClassification.DETECTION)
                                    deviceArray(deviceTypeCount).deviceClass = deviceClassification.DETECTION
                                Case deviceClassificationStrings(deviceClassification.INTERFACES)
                                    deviceArray(deviceTypeCount).deviceClass = deviceClassification.INTERFACES
                                Case deviceClassificationStrings(deviceClassification.REPEAT)
                                    deviceArray(deviceTypeCount).deviceClass = deviceClassification.REPEAT
                                Case deviceClassificationStrings(deviceClassification.MIMIC)
                                    deviceArray(deviceTypeCount).deviceClass = deviceClassification.MIMIC
                                Case deviceClassificationStrings(deviceClassification.VOICE)
                                    deviceArray(deviceTypeCount).deviceClass = deviceClassification.VOICE
                                Case deviceClassificationStrings(deviceClassification.SPECIAL)
                                    deviceArray(deviceTypeCount).deviceClass = deviceClassification.SPECIAL
                                Case deviceClassificationStrings(deviceClassification.STANDARD_MULTI_STROBE)
                                    deviceArray(deviceTypeCount).deviceClass = deviceClassification.STANDARD_MULTI_STROBE
                                Case deviceClassificationStrings(deviceClassification.STANDARD_MULTI_SOUNDER)
                                    deviceArray(deviceTypeCount).deviceClass = deviceClassification.STANDARD_MULTI_SOUNDER
                                Case deviceClassificationStrings(deviceClassification.STANDARD_MULTI_SOUNDER_STROBE)
                                    deviceArray(deviceTypeCount).deviceClass = deviceClassification.STANDARD_MULTI_SOUNDER_STROBE
                                Case deviceClassificationStrings(deviceClassification.STANDARD_STROBE)
                                    deviceArray(deviceTypeCount).deviceClass = deviceClassification.STANDARD_STROBE
                                Case deviceClassificationStrings(deviceClassification.STANDARD_SOUNDER)
                                    deviceArray(deviceTypeCount).deviceClass = deviceClassification.STANDARD_SOUNDER
                                Case deviceClassificationStrings(deviceClassification.STANDARD_SOUNDER_STROBE)
                                    deviceArray(deviceTypeCount).deviceClass = deviceClassification.STANDARD_SOUNDER_STROBE
                                Case deviceClassificationStrings(deviceClassification.EN54PT23_MULTI_STROBE)
                                    deviceArray(deviceTypeCount).deviceClass = deviceClassification.EN54PT23_MULTI_STROBE
                                Case deviceClassificationStrings(deviceClassification.EN54PT23_MULTI_SOUNDER)
                                    deviceArray(deviceTypeCount).deviceClass = deviceClassification.EN54PT23_MULTI_SOUNDER
                                Case deviceClassificationStrings(deviceClassification.EN54PT23_MULTI_SOUNDER_STROBE)
                                    deviceArray(deviceTypeCount).deviceClass = deviceClassification.EN54PT23_MULTI_SOUNDER_STROBE
                                Case deviceClassificationStrings(deviceClassification.EN54PT23_STROBE)
                                    deviceArray(deviceTypeCount).deviceClass = deviceClassification.EN54PT23_STROBE
                                Case deviceClassificationStrings(deviceClassification.EN54PT23_SOUNDER)
                                    deviceArray(deviceTypeCount).deviceClass = deviceClassification.EN54PT23_SOUNDER
                                Case deviceClassificationStrings(deviceClassification.EN54PT23_SOUNDER_STROBE)
                                    deviceArray(deviceTypeCount).deviceClass = deviceClassification.EN54PT23_SOUNDER_STROBE
                                ' Text that matches no entry, such as a misspelt classification,
                                ' still loads the device but marks its class UNKNOWN rather than
                                ' failing.
                                Case Else
                                    deviceArray(deviceTypeCount).deviceClass = deviceClassification.UNKNOWN

                            End Select
                            fields = MyReader.ReadFields
                            deviceArray(deviceTypeCount).sounderMode = fields(0)
                            fields = MyReader.ReadFields
                            deviceArray(deviceTypeCount).strobePower = fields(0)
                            fields = MyReader.ReadFields
                            deviceArray(deviceTypeCount).loopStandardFlag = fields(0)
                            fields = MyReader.ReadFields
                            deviceArray(deviceTypeCount).loopAdvancedFlag = fields(0)
                            fields = MyReader.ReadFields
                            deviceArray(deviceTypeCount).description = fields(0)
                            fields = MyReader.ReadFields
                            deviceArray(deviceTypeCount).treeViewImage = fields(0)
                            fields = MyReader.ReadFields
                            deviceArray(deviceTypeCount).tooltip = fields(0)
                            fields = MyReader.ReadFields
                            ' Val reads leading numeric text with "." as the decimal point
                            ' regardless of culture and gives 0 for non-numeric text. For example,
                            ' "12.5mA" becomes 12.5 and "n/a" becomes 0.
                            deviceArray(deviceTypeCount).constraint = Val(fields(0))
                            fields = MyReader.ReadFields
                            deviceArray(deviceTypeCount).channelCount = Val(fields(0))
                            fields = MyReader.ReadFields
                            deviceArray(deviceTypeCount).maxInFire = Val(fields(0))
                            fields = MyReader.ReadFields
                            deviceArray(deviceTypeCount).quiescentCurrent = Val(fields(0))
                            fields = MyReader.ReadFields
                            deviceArray(deviceTypeCount).alarmCurrent = Val(fields(0))
                            ' These flags are set only once all fifteen values have been read, so
                            ' an entry marked inuse and deviceNode has every field filled.
                            deviceArray(deviceTypeCount).inuse = True
                            deviceArray(deviceTypeCount).hubNode = False
                            deviceArray(deviceTypeCount).deviceNode = True

                        Catch ex As FileIO.MalformedLineException
                            ' Reports the bad line, then the While loop resumes at the next line.
                            ' The block's remaining lines are then read from a shifted position.
                            MsgBox("File problem - " & foundFile & " badly formed fields", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Problem Reading Device File")
                        End Try
                    End While
                    MyReader.Close()
                Catch ex As Exception
                    ' Any other failure ends this file and skips the Close call. Examples are an
                    ' unreadable file, or a block cut short at the end so that ReadFields returns
                    ' Nothing and fields(0) throws.
                    MsgBox("File problem - " & foundFile, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Problem Reading Device File")
                End Try

            End If
        Next
        ' Counts every entry GetFiles returned, not only the .txt files parsed. A folder with
        ' three .txt files and one image returns 4 but moves the counter by 3.
        Return files.Length

    End Function

    ''' <summary>
    ''' Reads .hub files into deviceArray as hub entries with only category, class and display text.
    ''' It relies on the array already being sized.
    ''' </summary>
    Private Function readHubs() As Integer

        Dim files As String()

        ' Hub slots therefore start at index 1. A readDeviceTypes call made afterwards continues
        ' after the last hub. Running this after device reading would overwrite device slots from
        ' index 1 upward.
        deviceTypeCount = 0
        Try
            ' Look in that folder for a list of all the other files:  '
            files = IO.Directory.GetFiles(Application.StartupPath + "\devices\hubs")
        Catch ex As Exception
            MsgBox("Cannot open configuration files. The battery standby calculator will exit.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, _
                   "Battery Standby Calculator - Missing Configuration Files")
            End
        End Try

        For Each foundFile As String In files
            Dim fields As String()
            ' The same exact-suffix rule as for device files applies, here with ".hub".
            If Microsoft.VisualBasic.Right(foundFile, 4) = ".hub" Then
                deviceTypeCount += 1
                ' There is no outer Try here. A file that cannot be opened, or that fails with
                ' anything other than a malformed line, passes the exception to the caller.
                Dim MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(foundFile)
                MyReader.TextFieldType = FileIO.FieldType.Delimited
                MyReader.SetDelimiters(",")
                ' Each pass consumes a six-line block: a discarded line, category, classification,
                ' description, image and tooltip. Hub files carry no root hub line and no current
                ' values.
                While Not MyReader.EndOfData
                    fields = MyReader.ReadFields
                    Try
                        fields = MyReader.ReadFields
                        deviceArray(deviceTypeCount).treeViewCatagory = fields(0)
                        fields = MyReader.ReadFields

                        ' The same first-match classification lookup as for device files, with
                        ' UNKNOWN for text that matches nothing.
                        Select Case fields(0)

                            Case deviceClassificationStrings(deviceClassification.MCP)
                                deviceArray(deviceTypeCount).deviceClass = deviceClassification.MCP
                            Case deviceClassificationStrings(deviceClassification.DETECTION)
                                deviceArray(deviceTypeCount).deviceClass = deviceClassification.DETECTION
                            Case deviceClassificationStrings(deviceClassification.INTERFACES)
                                deviceArray(deviceTypeCount).deviceClass = deviceClassification.INTERFACES
                            Case deviceClassificationStrings(deviceClassification.REPEAT)
                                deviceArray(deviceTypeCount).deviceClass = deviceClassification.REPEAT
                            Case deviceClassificationStrings(deviceClassification.MIMIC)
                                deviceArray(deviceTypeCount).deviceClass = deviceClassification.MIMIC
                            Case deviceClassificationStrings(deviceClassification.VOICE)
                                deviceArray(deviceTypeCount).deviceClass = deviceClassification.VOICE
                            Case deviceClassificationStrings(deviceClassification.SPECIAL)
                                deviceArray(deviceTypeCount).deviceClass = deviceClassification.SPECIAL
                            Case deviceClassificationStrings(deviceClassification.STANDARD_MULTI_STROBE)
                                deviceArray(deviceTypeCount).deviceClass = deviceClassification.STANDARD_MULTI_STROBE
                            Case deviceClassificationStrings(deviceClassification.STANDARD_MULTI_SOUNDER)
                                deviceArray(deviceTypeCount).deviceClass = deviceClassification.STANDARD_MULTI_SOUNDER
                            Case deviceClassificationStrings(deviceClassification.STANDARD_MULTI_SOUNDER_STROBE)
                                deviceArray(deviceTypeCount).deviceClass = deviceClassification.STANDARD_MULTI_SOUNDER_STROBE
                            Case deviceClassificationStrings(deviceClassification.STANDARD_STROBE)
                                deviceArray(deviceTypeCount).deviceClass = deviceClassification.STANDARD_STROBE
                            Case deviceClassificationStrings(deviceClassification.STANDARD_SOUNDER)
                                deviceArray(deviceTypeCount).deviceClass = deviceClassification.STANDARD_SOUNDER
                            Case deviceClassificationStrings(deviceClassification.STANDARD_SOUNDER_STROBE)
                                deviceArray(deviceTypeCount).deviceClass = deviceClassification.STANDARD_SOUNDER_STROBE
                            Case deviceClassificationStrings(deviceClassification.EN54PT23_MULTI_STROBE)
                                deviceArray(deviceTypeCount).deviceClass = deviceClassification.EN54PT23_MULTI_STROBE
                            Case deviceClassificationStrings(deviceClassification.EN54PT23_MULTI_SOUNDER)
                                deviceArray(deviceTypeCount).deviceClass = deviceClassification.EN54PT23_MULTI_SOUNDER
                            Case deviceClassificationStrings(deviceClassification.EN54PT23_MULTI_SOUNDER_STROBE)
                                deviceArray(deviceTypeCount).deviceClass = deviceClassification.EN54PT23_MULTI_SOUNDER_STROBE
                            Case deviceClassificationStrings(deviceClassification.EN54PT23_STROBE)
                                deviceArray(deviceTypeCount).deviceClass = deviceClassification.EN54PT23_STROBE
                            Case deviceClassificationStrings(deviceClassification.EN54PT23_SOUNDER)
                                deviceArray(deviceTypeCount).deviceClass = deviceClassification.EN54PT23_SOUNDER
                            Case deviceClassificationStrings(deviceClassification.EN54PT23_SOUNDER_STROBE)
                                deviceArray(deviceTypeCount).deviceClass = deviceClassification.EN54PT23_SOUNDER_STROBE
                            Case Else
                                deviceArray(deviceTypeCount).deviceClass = deviceClassification.UNKNOWN

                        End Select

                        fields = MyReader.ReadFields
                        deviceArray(deviceTypeCount).description = fields(0)
                        fields = MyReader.ReadFields
                        deviceArray(deviceTypeCount).treeViewImage = fields(0)
                        fields = MyReader.ReadFields
                        deviceArray(deviceTypeCount).tooltip = fields(0)

                        ' Marking the entry as a hub and not a device separates these slots from
                        ' those filled by readDeviceTypes, which sets the opposite pair.
                        deviceArray(deviceTypeCount).inuse = True
                        deviceArray(deviceTypeCount).hubNode = True
                        deviceArray(deviceTypeCount).deviceNode = False

                    Catch ex As FileIO.MalformedLineException
                        MsgBox("Line " & ex.Message & "is not valid and will be skipped.")
                    End Try
                End While
                MyReader.Close()
            End If
        Next
        ' As in readDeviceTypes, this counts every file in the folder, including those without the
        ' .hub suffix.
        Return files.Length

    End Function

    ''' <summary>
    ''' Overlays current and display data onto slots named by index inside the file. A file may hold
    ''' several twelve-line blocks, each naming its own slot.
    ''' </summary>
    Private Sub process34415file(filename As String)

        Dim cursor As Integer
        Dim fields As String()

        ' The parser is opened with no surrounding Try, so open failures reach the caller.
        Dim MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(filename)
        MyReader.TextFieldType = FileIO.FieldType.Delimited
        MyReader.SetDelimiters(",")

        While Not MyReader.EndOfData
            fields = MyReader.ReadFields
            Try
                'field 1: discard
                fields = MyReader.ReadFields 'field 2, index in deviceArray
                ' Val yields a Double that is rounded to Integer on assignment. For example, "7"
                ' selects slot 7, text that is not a number selects slot 0, and an index above 500
                ' throws IndexOutOfRangeException, which the Catch below does not handle.
                cursor = Val(fields(0))
                ' inuse is set before the remaining values are read, so a block that fails partway
                ' still leaves its slot marked in use. deviceClass, hubNode and deviceNode are
                ' left as they were.
                deviceArray(cursor).inuse = True
                fields = MyReader.ReadFields 'field 3, treeview category
                deviceArray(cursor).treeViewCatagory = fields(0)
                fields = MyReader.ReadFields 'field 4, description field
                deviceArray(cursor).description = fields(0)
                fields = MyReader.ReadFields 'field 5, treeview image
                deviceArray(cursor).treeViewImage = fields(0)
                fields = MyReader.ReadFields 'field 6, tooltip, 
                deviceArray(cursor).tooltip = fields(0)
                fields = MyReader.ReadFields 'field 7, quiescent current
                ' These currents come through Val, so blank or non-numeric lines store 0 rather
                ' than raising an error.
                deviceArray(cursor).quiescentCurrent = Val(fields(0))
                fields = MyReader.ReadFields 'field 8, constraint
                deviceArray(cursor).constraint = Val(fields(0))
                fields = MyReader.ReadFields 'field 9, zone quiescent current
                deviceArray(cursor).zoneQuiescentCurrent = Val(fields(0))
                fields = MyReader.ReadFields 'field 10, zone alarm current
                deviceArray(cursor).zoneAlarmCurrent = Val(fields(0))
                fields = MyReader.ReadFields 'field 11, input quiescent current
                deviceArray(cursor).inputQuiescentCurrent = Val(fields(0))
                fields = MyReader.ReadFields 'field 12, input alarm current
                deviceArray(cursor).inputAlarmCurrent = Val(fields(0))
            Catch ex As FileIO.MalformedLineException
                ' After a malformed line is reported, the loop continues from the next line, so
                ' later lines of that block are read as the start of a new block.
                MsgBox("Line " & ex.Message & "is not valid and will be skipped.")
            End Try
        End While
        MyReader.Close()

    End Sub

    ''' <summary>
    ''' Same block layout as process34415file, with two more lines for output quiescent and alarm
    ''' current, making fourteen lines per block.
    ''' </summary>
    Private Sub process34420file(filename As String)

        Dim cursor As Integer
        Dim fields As String()

        Dim MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(filename)
        MyReader.TextFieldType = FileIO.FieldType.Delimited
        MyReader.SetDelimiters(",")

        While Not MyReader.EndOfData
            fields = MyReader.ReadFields
            Try
                'field 1: discard
                fields = MyReader.ReadFields 'field 2, 
                ' The slot index follows the same Val and rounding rules as in process34415file,
                ' and an index out of the 0 to 500 range is not caught here.
                cursor = Val(fields(0))
                deviceArray(cursor).inuse = True
                fields = MyReader.ReadFields 'field 3, 
                deviceArray(cursor).treeViewCatagory = fields(0)
                fields = MyReader.ReadFields 'field 4, 
                deviceArray(cursor).description = fields(0)
                fields = MyReader.ReadFields 'field5, 
                deviceArray(cursor).treeViewImage = fields(0)
                fields = MyReader.ReadFields 'field6, 
                deviceArray(cursor).tooltip = fields(0)
                fields = MyReader.ReadFields 'field7, 
                deviceArray(cursor).quiescentCurrent = Val(fields(0))
                fields = MyReader.ReadFields 'field8, 
                deviceArray(cursor).constraint = Val(fields(0))
                fields = MyReader.ReadFields 'field9, 
                deviceArray(cursor).zoneQuiescentCurrent = Val(fields(0))
                fields = MyReader.ReadFields 'field10, 
                deviceArray(cursor).zoneAlarmCurrent = Val(fields(0))
                fields = MyReader.ReadFields 'field11, 
                deviceArray(cursor).inputQuiescentCurrent = Val(fields(0))
                fields = MyReader.ReadFields 'field12, 
                deviceArray(cursor).inputAlarmCurrent = Val(fields(0))
                ' These two output values are the only fields this routine adds beyond
                ' process34415file.
                fields = MyReader.ReadFields 'field13, 
                deviceArray(cursor).outputQuiescentCurrent = Val(fields(0))
                fields = MyReader.ReadFields 'field14, 
                deviceArray(cursor).outputAlarmCurrent = Val(fields(0))
            Catch ex As FileIO.MalformedLineException
                MsgBox("Line " & ex.Message & "is not valid and will be skipped.")
            End Try
        End While
        MyReader.Close()

    End Sub

    ''' <summary>
    ''' Extends the process34420file layout with LED quiescent and alarm current, giving
    ''' sixteen-line blocks written to the slot that each block names.
    ''' </summary>
    Private Sub process34450file(filename As String)

        Dim cursor As Integer
        Dim fields As String()

        Dim MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(filename)
        MyReader.TextFieldType = FileIO.FieldType.Delimited
        MyReader.SetDelimiters(",")

        While Not MyReader.EndOfData
            fields = MyReader.ReadFields
            Try
                'field 1: discard
                fields = MyReader.ReadFields 'field 2, 
                ' Text that is not a number gives index 0, so a block with a bad index line writes
                ' into slot 0.
                cursor = Val(fields(0))
                deviceArray(cursor).inuse = True
                fields = MyReader.ReadFields 'field 3, 
                deviceArray(cursor).treeViewCatagory = fields(0)
                fields = MyReader.ReadFields 'field 4, 
                deviceArray(cursor).description = fields(0)
                fields = MyReader.ReadFields 'field 5, 
                deviceArray(cursor).treeViewImage = fields(0)
                fields = MyReader.ReadFields 'field6, 
                deviceArray(cursor).tooltip = fields(0)
                fields = MyReader.ReadFields 'field7, 
                deviceArray(cursor).quiescentCurrent = Val(fields(0))
                fields = MyReader.ReadFields 'field8, 
                deviceArray(cursor).constraint = Val(fields(0))
                fields = MyReader.ReadFields 'field9, 
                deviceArray(cursor).zoneQuiescentCurrent = Val(fields(0))
                fields = MyReader.ReadFields 'field10, 
                deviceArray(cursor).zoneAlarmCurrent = Val(fields(0))
                fields = MyReader.ReadFields 'field11, 
                deviceArray(cursor).inputQuiescentCurrent = Val(fields(0))
                fields = MyReader.ReadFields 'field12,
                deviceArray(cursor).inputAlarmCurrent = Val(fields(0))
                fields = MyReader.ReadFields 'field13, 
                deviceArray(cursor).outputQuiescentCurrent = Val(fields(0))
                fields = MyReader.ReadFields 'field14, 
                deviceArray(cursor).outputAlarmCurrent = Val(fields(0))
                fields = MyReader.ReadFields 'field15, 
                deviceArray(cursor).ledQuiescentCurrent = Val(fields(0))
                fields = MyReader.ReadFields 'field16,
                deviceArray(cursor).ledAlarmCurrent = Val(fields(0))
            Catch ex As FileIO.MalformedLineException
                MsgBox("Line " & ex.Message & "is not valid and will be skipped.")
            End Try
        End While
        MyReader.Close()

    End Sub

End Module
