' Loads loop profiles from the .txt files in the Profiles folder beside the executable and looks
' up breaker counts in them. readProfiles must run first. It fills the public loopProfiles array
' and the private collection that findProfile searches, and readLine feeds it one data line at a
' time. Each profile is fourteen single-value header lines followed by a breaker table, with one
' row per current step and one column per length step. findProfile picks a profile by cable,
' topology and mode, and getMaxBreakerCount then reads the table cell for a given loop length and
' current.
Option Strict Off
Option Explicit On 
Module ReadLoopProfiles

	'A profile flag can be returned with a string in case you want to return an error message'
	Structure loopProfile
		Dim version As String
		Dim description As String
		Dim cableCSA As VariablesPanel.mk3LoopCableCSA
		Dim loadingTopology As VariablesPanel.mk3LoopLoadTopology
		''' <summary>
		''' Indexed as (current row, length column) from 1; row and column 0 stay unused, because
		''' ReDim gives upper bounds equal to the entry counts.
		''' </summary>
		Dim breakerArray(,) As Single
		Dim currentEntryCount As Short
		Dim loopLengthEntryCount As Short
		Dim currentLoading() As Single
		Dim cableResistance As Single
		Dim cableSafetyMargin As Single
		Dim breakerResistance As Double
		Dim maxCurrent As Single
		Dim minCurrent As Single
		Dim maxLength As Single
		Dim minLength As Single
		Dim currentInterval As Single
		Dim lengthInterval As Single
		Dim filename As String
		Dim modeOfOperation As VariablesPanel.mk3LoopModeOfOperation
	End Structure

	''' <summary>
	''' Filled from index 1 by readProfiles; slot 0 is never written.
	''' </summary>
	Public loopProfiles() As loopProfile

    ''' <summary>
    ''' Keyed by description and cleared at the start of each readProfiles, so it holds only the
    ''' profiles of the latest read.
    ''' </summary>
    Private loopProfileCollection As New Microsoft.VisualBasic.Collection

	Sub readProfiles()
		Dim loopProfileIndex As Integer
		Dim currentIndex As Integer
		Dim lengthIndex As Integer
		Dim profileFile As String
        Dim profileList() As String
				
		loopProfileIndex = 1
		loopProfileCollection.Clear()

        profileList = System.IO.Directory.GetFiles(Application.StartupPath & "\Profiles")
        ' The upper bound equals the file count, which gives one slot more than there are files
        ' because loading starts at index 1.
        ReDim loopProfiles(profileList.Length)

        For Each file As String In profileList
            ' The extension test looks only at the last four characters, so other files in the
            ' folder are passed over.
            If Right(file, 4) = ".txt" Then
                profileFile = file
                Dim parsetext As New FileIO.TextFieldParser(profileFile)
                parsetext.TextFieldType = FileIO.FieldType.Delimited
                parsetext.SetDelimiters(",")
                ' Comment lines are the parser's to skip, so comments after the table end the data.
                parsetext.CommentTokens = New String() {"#", "'"}

                ' Each pass reads one whole profile, so a file may hold several profiles back to
                ' back.
                Do While Not parsetext.EndOfData
                    Dim lineItems() As String
                    Try
                        With loopProfiles(loopProfileIndex)
                            .filename = profileFile


                            'Check the version in the header to ensure that files are compatible.
                            lineItems = readLine(parsetext)
                            .version = lineItems(0)

                            lineItems = readLine(parsetext)
                            .description = lineItems(0)

                            lineItems = readLine(parsetext)
                            .cableCSA = lineItems(0)

                            lineItems = readLine(parsetext)
                            .loadingTopology = lineItems(0)

                            lineItems = readLine(parsetext)
                            .modeOfOperation = lineItems(0)

                            lineItems = readLine(parsetext)
                            .cableResistance = lineItems(0)

                            lineItems = readLine(parsetext)
                            .cableSafetyMargin = lineItems(0)

                            lineItems = readLine(parsetext)
                            .breakerResistance = lineItems(0)

                            lineItems = readLine(parsetext)
                            .minCurrent = lineItems(0)

                            lineItems = readLine(parsetext)
                            .maxCurrent = lineItems(0)

                            lineItems = readLine(parsetext)
                            .currentInterval = lineItems(0)

                            lineItems = readLine(parsetext)
                            .minLength = lineItems(0)

                            lineItems = readLine(parsetext)
                            .maxLength = lineItems(0)

                            lineItems = readLine(parsetext)
                            .lengthInterval = lineItems(0)

                            ' For example, min 100, max 500 and interval 50 give 400 / 50 + 1 = 9
                            ' entries; assigning to Short rounds a result that is not whole.
                            .currentEntryCount = (.maxCurrent - .minCurrent) / .currentInterval + 1
                            .loopLengthEntryCount = (.maxLength - .minLength) / .lengthInterval + 1

                            ReDim .breakerArray(.currentEntryCount, .loopLengthEntryCount)
                            ReDim .currentLoading(.currentEntryCount)

                            Dim lineCount As Integer

                            'Iterate through the number of max currents within range.
                            For currentIndex = 1 To .currentEntryCount
                                lengthIndex = 1

                                ' Each current row begins with its own line holding that row's
                                ' current loading, followed by the breaker counts at most ten per
                                ' line.
                                lineItems = readLine(parsetext)
                                .currentLoading(currentIndex) = lineItems(0)

                                'This part takes account of lines which are longer than 10 entries.  These then carry over to a
                                'second line of data.
                                lineItems = readLine(parsetext)
                                lineCount = 0
                                ' For example, 23 length entries span three lines of 10, 10 and 3
                                ' values; reaching ten fetches the next line before storing.
                                Do Until lengthIndex > .loopLengthEntryCount
                                    If lineCount = 10 Then
                                        lineCount = 0
                                        lineItems = readLine(parsetext)
                                    End If

                                    .breakerArray(currentIndex, lengthIndex) = lineItems(lineCount)
                                    lineCount = lineCount + 1
                                    lengthIndex = lengthIndex + 1
                                Loop

                            Next
                            ' Collection.Add rejects a key that is already present, and only
                            ' MalformedLineException is caught here, so profile descriptions must
                            ' differ across all files.
                            loopProfileCollection.Add(loopProfiles(loopProfileIndex), loopProfiles(loopProfileIndex).description)

                        End With

                        ' The index advances only after a profile is fully read, so a profile that
                        ' fails leaves its slot to be overwritten by the next attempt.
                        loopProfileIndex = loopProfileIndex + 1
                    Catch ex As FileIO.MalformedLineException
                        MsgBox("Line " & ex.Message & "is not valid and will be skipped.")
                    End Try

                Loop
                parsetext.Close()
            End If
        Next
	End Sub

	''' <summary>
	''' Returns the fields of the next data line, or a one-element array whose entry is unset when
	''' the read fails.
	''' </summary>
	Private Function readLine(ByRef myReader As FileIO.TextFieldParser) As String()
		Dim lineItems() As String

		Do
			' Lets the window process its messages while files are read.
			System.Windows.Forms.Application.DoEvents()
			Try
				lineItems = myReader.ReadFields()
			Catch
				MsgBox("File problem - only comments found", MsgBoxStyle.Exclamation, "Unable to Parse File")
				ReDim lineItems(0)
				Exit Do
			End Try
		Loop While Left(lineItems(0), 1) = "#" Or Left(lineItems(0), 1) = "'"
		readLine = lineItems
	End Function

	Function getMaxBreakerCount(ByVal currentProfile As loopProfile, ByVal loopLength As UInt16, ByVal loopCurrent As Double) As UInt16
		Dim currentCurrent As UInt16
		Dim currentIndex As UInt16
		Dim lengthIndex As UInt16
		Dim lengthTable As UInt16
		Dim currentFound As Boolean
		Dim lengthFound As Boolean

		lengthIndex = 0
		lengthFound = False
		' Scales the current to thousandths and drops the fraction, so 0.25 becomes 250; the
		' profile's current values are compared in those units.
		loopCurrent = Int(loopCurrent * 1000)

		Do
			' Walks up the length grid to the first table length at or above the loop length, e.g.
			' min 100, interval 50, length 170 stops at 200 with lengthIndex 2. A loop longer than
			' the table stops at its last length, as a current above it reads its last row.
			lengthTable = currentProfile.minLength + (lengthIndex * currentProfile.lengthInterval)
			If loopLength <= lengthTable Or lengthTable >= currentProfile.maxLength Then
				lengthFound = True
				Exit Do
			Else
				lengthIndex = lengthIndex + 1
			End If
		Loop

		currentIndex = 0
		currentFound = False
		' Stops at the first grid current at or above the loop current. With min 100, interval 50
		' and max 500, a current of 170 stops at index 2 (200) and reads row 3. A current of 600
		' passes 500 at index 8, which leaves currentIndex at 9 and currentFound False.
		Do
			currentCurrent = currentProfile.minCurrent + (currentIndex * currentProfile.currentInterval)
			If loopCurrent <= currentCurrent Then
				currentFound = True
				Exit Do
			Else
				currentIndex = currentIndex + 1
				If currentCurrent >= currentProfile.maxCurrent Then Exit Do
			End If
		Loop

		' The +1 maps zero-based grid steps onto the 1-based table. lengthFound is always True
		' after the first loop. The other branch uses currentIndex, which is already one past the
		' last step, so it selects the last row.
		If currentFound And lengthFound Then
			getMaxBreakerCount = currentProfile.breakerArray(currentIndex + 1, lengthIndex + 1)
		Else
			getMaxBreakerCount = currentProfile.breakerArray(currentIndex, lengthIndex + 1)
		End If

	End Function

	''' <summary>
	''' Returns the first profile in load order that matches all three keys. aProfile receives a
	''' copy of the structure whose arrays still refer to the same tables. When nothing matches,
	''' aProfile is left unchanged and the result is False.
	''' </summary>
	Public Function findProfile(ByVal loopCSA As VariablesPanel.mk3LoopCableCSA, ByVal loopTopology As VariablesPanel.mk3LoopLoadTopology, ByVal modeOfOperation As VariablesPanel.mk3LoopModeOfOperation, ByRef aProfile As loopProfile) As Boolean
		Dim profileSearch As loopProfile

		findProfile = False
        For Each profileSearch In loopProfileCollection
            If profileSearch.cableCSA = loopCSA Then
                If profileSearch.loadingTopology = loopTopology Then
                    If profileSearch.modeOfOperation = modeOfOperation Then
                        aProfile = profileSearch
                        findProfile = True
                        Exit For
                    End If
                End If
            End If
        Next
	End Function

End Module
