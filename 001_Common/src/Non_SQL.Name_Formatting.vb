Imports System.Net.Mail
Imports System.Security.Cryptography
Imports System.ServiceProcess
Imports System.Text.RegularExpressions
Imports System.Windows.Forms

Partial Public Class Non_SQL
	Implements IDisposable

	Public Function FormatName(input As String) As NameParts
		'Parse a raw name string into structured NameParts.
		' Steps: clean invalid symbols; handle suffixes like "Jr."/"Sr."; collapse spaces; ' check if name is "Last, First" or plain "First Last"; ' Remove trailing period only if there is a word after it.
		Dim parts As New NameParts

		If String.IsNullOrWhiteSpace(input) Then
			Return parts
		End If

		' Clean invalid characters except allowed ones
		input = Regex.Replace(input, "[^A-Za-zÀ-ÿ0-9\s,\.\-'\(’)]", "")

		' Remove leading/trailing whitespace and dots
		input = input.Trim().Trim("."c, ","c)

		'Collapse multiple spaces into one ' e.g., "Dr.   MA" - "Dr. MA"
		input = Regex.Replace(input, "\s+", " ")

		'List of known title suffixes to remove
		Dim titlePeriods() As String = New String() {"dr", "dr.", "phd", "ph.d", "md", "md.", "prof", "prof.", "mba", "dds",
											  "do", "dc", "fnp", "dnp", "bsc", "msc", "cna", "rn", "np", "pa",
											  "od",
											  "rd", "doctor"}
		Dim Appell() As String = New String() {"mr", "mr.", "ms", "ms.", "mrs", "mrs.", "sir"}
		Dim nameSuffix() As String = New String() {"jr", "jr.", "sr", "sr.", "ii", "iii", "iv", "v", "senior", "junior"}
		Dim surnamePrefixes() As String = New String() {"de", "del", "della", "di", "da", "dos", "das", "la", "le", "du",
														"des", "van", "von", "bin", "al", "mc", "mac", "st", "st.",
														"san"}

		'Ensure suffixes like Dr., Sr., Jr. don't run into the next word without space

		input = input.Trim().Trim("."c, ","c)
		input = Regex.Replace(input, "\s+", " ")

		' Normalize title/suffix periods
		For Each t In titlePeriods
			' Only dotted entries are checked. "dr.smith" becomes "dr. smith" before tokenizing.
			' Exit For stops after the first entry the input starts with.
			If t.Contains(".") Then
				If input.ToLower().StartsWith(t.ToLower()) Then
					Dim cutLength = t.Length
					If input.Length > cutLength AndAlso Not Char.IsWhiteSpace(input(cutLength)) Then
						input = input.Substring(0, cutLength) & " " & input.Substring(cutLength)
					End If
					Exit For
				End If
			End If
		Next

		For Each h In Appell
			If h.Contains(".") Then
				If input.ToLower().StartsWith(h.ToLower()) Then
					Dim cutLength = h.Length
					If input.Length > cutLength AndAlso Not Char.IsWhiteSpace(input(cutLength)) Then
						input = input.Substring(0, cutLength) & " " & input.Substring(cutLength)
					End If
					Exit For
				End If
			End If
		Next

		' A trailing parenthesized word such as "(MD)" is lowercased and checked against titles,
		' then appellations. It is removed from the input even when it matches neither.
		Dim suffixMatch = Regex.Match(input, "\(([^)]+)\)$")
		If suffixMatch.Success Then
			Dim suffixValue = suffixMatch.Groups(1).Value.ToLowerInvariant()

			' If it matches a known title or appellation, map accordingly
			If titlePeriods.Contains(suffixValue) Then
				parts.Title = Capitalize(suffixValue)
				parts.TitlePosition = "Suffix"
			ElseIf Appell.Contains(suffixValue) Then
				parts.Appellation = Capitalize(suffixValue)
				parts.AppellationPosition = "Suffix"
			End If

			' Remove the suffix from the input
			input = Regex.Replace(input, "\(([^)]+)\)$", "").Trim()
		End If

		'Remove surrounding spaces and periods ' Split into words by space
		Dim tokens() As String = input.Split({" "}, StringSplitOptions.RemoveEmptyEntries)

		' Only outer periods are trimmed, so "Dr." compares as "dr" while "Ph.D" still compares as
		' "ph.d".
		Dim workingList As List(Of String) = tokens.Select(Function(w) w.Trim("."c)).ToList()

		' Handle prefix titles/titles
		While workingList.Count > 0
			Dim lower = workingList(0).ToLowerInvariant()
			If titlePeriods.Contains(lower) Then
				parts.Title = Capitalize(workingList(0))
				parts.TitlePosition = "Prefix"
				workingList.RemoveAt(0)
			ElseIf Appell.Contains(lower) Then
				parts.Appellation = Capitalize(workingList(0))
				parts.AppellationPosition = "Prefix"
				workingList.RemoveAt(0)
			Else
				Exit While
			End If
		End While

		' Check last word for name suffixes (Like Jr, Sr, III, ETC) or a suffix
		If workingList.Count > 1 Then
			Dim lastWord = workingList.Last().ToLowerInvariant()

			If nameSuffix.Contains(lastWord) Then
				Dim originalSuffix = workingList.Last()

				' Preserve uppercase for Roman numerals
				Dim nameSuffixValue As String
				' The test is case-sensitive: "III" is kept upper, while "iii" goes through
				' Capitalize.
				If originalSuffix.All(Function(c) c = "I"c OrElse c = "V"c) Then
					nameSuffixValue = originalSuffix.ToUpper()
				Else
					nameSuffixValue = Capitalize(originalSuffix)
				End If

				parts.NameSuffix = nameSuffixValue
				workingList.RemoveAt(workingList.Count - 1)
			ElseIf titlePeriods.Contains(lastWord) Then
				parts.Title = Capitalize(workingList.Last())
				parts.TitlePosition = "Suffix"
				workingList.RemoveAt(workingList.Count - 1)
			End If
		End If

		Dim fullName = String.Join(" ", workingList)

		' ABS: Last, First Middle
		If fullName.Contains(",") Then
			Dim splitName() As String = fullName.Split(","c)
			If splitName.Length = 2 Then
				SetLastFirstMiddle(parts, splitName(0).Trim(), splitName(1).Trim())

				Return FinalizeNameParts(parts)
			ElseIf splitName.Length > 2 Then
				Dim segments As List(Of String) = splitName.Select(Function(p) p.Trim()).
														   Where(Function(s) Not String.IsNullOrWhiteSpace(s)).
														   ToList()

				If segments.Count >= 3 Then
					Dim lastName = segments.Last()
					parts.LastName = CapitalizeEach(lastName)

					' Case-insensitive, so a segment equal to the chosen first or last name in any
					' case is kept out of the middle names.
					Dim usedTokens As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
					usedTokens.Add(lastName)

					' The last segment and any segment containing spaces or hyphens are excluded.
					' The longest remaining segment becomes the first name: "J, Severin, Smith"
					' gives last "Smith", first "Severin", and "J" as appellation.
					Dim candidates As List(Of String) =
							segments.Take(segments.Count - 1) _
									 .Where(Function(p) p.All(Function(c) Char.IsLetterOrDigit(c) OrElse c = "."c)) _
									 .ToList()

					' When no segment before the last one consists only of letters, digits and
					' periods, e.g. "A B, C D, E", the first segment is used. On equal
					' lengths the earliest segment wins, because OrderByDescending is stable.
					Dim firstName As String = candidates _
											  .OrderByDescending(Function(s) s.Length) _
											  .DefaultIfEmpty(segments(0)) _
											  .First()
					parts.FirstName = Capitalize(firstName)
					usedTokens.Add(firstName)

					' Extract prefix appellation (e.g., "J" in "J, Severin, Smith")
					Dim prefixInitial As String = segments(0)
					If prefixInitial.Length = 1 AndAlso Not usedTokens.Contains(prefixInitial) Then
						parts.Appellation = Capitalize(prefixInitial)
						parts.AppellationPosition = "Prefix"
						usedTokens.Add(prefixInitial)
					End If

					' Build ordered middle names from all remaining tokens
					Dim orderedMidTokens As List(Of String) =
							segments.Where(Function(p) Not usedTokens.Contains(p)).ToList()

					' Multi-letter leftovers go only to MiddleNames and single letters only to
					' MiddleInitials, so here the two fields hold different tokens.
					parts.MiddleNames =
						String.Join(" ",
									orderedMidTokens.Where(Function(m) m.Length > 1) _
									 .Select(Function(p) Capitalize(p)))
					parts.MiddleInitials =
						String.Join(" ",
									orderedMidTokens.Where(Function(m) m.Length = 1) _
									 .Select(Function(p) p(0) & ".")).Replace("..", ".")


				ElseIf segments.Count = 2 Then
					SetLastFirstMiddle(parts, segments(0), segments(1))
				Else
					parts.FirstName = CapitalizeEach(input)
				End If

				Return FinalizeNameParts(parts)
			Else
				parts.FirstName = CapitalizeEach(input)
				parts.LastName = ""
				parts.MiddleNames = ""
				parts.MiddleInitials = ""

				Return FinalizeNameParts(parts)

			End If
		Else
			' Loop from last to first, collapsing consecutive surname prefixes into LastName
			Dim lastIndex As Integer = workingList.Count - 1
			If workingList.Count = 1 Then
				' Single token name (e.g., "Drew", "Dr. Drew", or "Smith.b")
				Dim [single] As String = workingList(0)
				' "Smith.b" splits into FirstName from "Smith" plus "." and LastName from "b".
				' Only the first two pieces are used.
				If [single].Contains(".") AndAlso [single].IndexOf(".") < [single].Length - 1 Then
					Dim parts2 As String() = [single].Split("."c)
					parts.FirstName = Capitalize(parts2(0)) & "."
					parts.LastName = CapitalizeEach(parts2(1))
				Else
					parts.FirstName = Capitalize([single])
				End If
			ElseIf workingList.Count >= 2 Then
				Dim initialIndex As Integer = lastIndex
				If workingList(0).Length = 2 AndAlso workingList(0).EndsWith(".") Then
					' Special case: Initial + Last (e.g., "Y. Tanaka")
					parts.FirstName = Capitalize(workingList(0))
					parts.LastName = CapitalizeEach(workingList(1))
				Else
					' Default case: First token is FirstName, remaining grouped into LastName
					parts.FirstName = Capitalize(workingList(0))
					' Walks back from the second-to-last token while tokens are surname prefixes,
					' and stops at the first one that is not. "John de la Cruz" gives initialIndex
					' 1, so LastName is "de la Cruz". Index 0 is never absorbed.
					For j As Integer = workingList.Count - 2 To 1 Step -1
						If surnamePrefixes.Contains(workingList(j).ToLower) Then
							initialIndex = j
						Else
							Exit For
						End If
					Next
					parts.LastName = CapitalizeEach(String.Join(" ", workingList.Skip(initialIndex)))

					If initialIndex > 1 Then
						' Handle one or more middle names after the first name
						Dim MiddleNameChars = workingList.Skip(1).Take(initialIndex - 1).ToList
						Dim orderedMidNames As List(Of String) = MiddleNameChars.Select(
					   Function(w)
						   Dim latin = w
						   If Not latin.All(Function(c) c = "I"c OrElse c = "V"c) Then
							   Return Capitalize(w)
						   Else
							   Return w.ToUpper
						   End If
					   End Function).ToList
						parts.MiddleNames = String.Join(" ", orderedMidNames)
						parts.MiddleInitials = String.Join(" ",
					   orderedMidNames.Select(Function(p) If(p.Length > 0, p(0) & ".", ""))
					   )
					End If
				End If

				' Handle one or more middle names after the first name
				If initialIndex > 1 Then
					Dim MiddleNameChars = workingList.Skip(1).Take(initialIndex - 1).ToList
					Dim orderedMidNames As List(Of String) = MiddleNameChars.Select(
				   Function(w)
					   Dim latin = w
					   If Not latin.All(Function(c) c = "I"c OrElse c = "V"c) Then
						   Return Capitalize(w)
					   Else
						   Return w.ToUpper
					   End If
				   End Function).ToList
					parts.MiddleNames = String.Join(" ", orderedMidNames)
					parts.MiddleInitials = String.Join(" ", orderedMidNames.Select(Function(p) If(p.Length > 0, p(0) & ".", "")))
				End If
			End If

			Return FinalizeNameParts(parts)
		End If

	End Function

	' "Last, First Middle": the last name, then the first and middle names of the part after the comma.
	Private Sub SetLastFirstMiddle(parts As NameParts, lastPart As String, firstMiddlePart As String)
		parts.LastName = CapitalizeEach(lastPart)

		Dim firstMiddle() As String = firstMiddlePart.Split(" "c)
		parts.FirstName = Capitalize(firstMiddle(0))
		If parts.FirstName.Length = 1 Then parts.FirstName &= "."
		If firstMiddle.Length > 1 Then
			parts.MiddleNames = String.Join(" ", firstMiddle.Skip(1).Select(Function(p) Capitalize(p)))
			parts.MiddleInitials = String.Join(" ", firstMiddle.Skip(1).Select(Function(p) p(0) & ".")).Replace(
				"..", ".")
		End If
	End Sub

	Private Function FinalizeNameParts(parts As NameParts) As NameParts
		'Capitalization: ' Calls CapitalizeEach; fixes double periods; capitalizes middle initial.
		parts.FirstName = CapitalizeEach(parts.FirstName).Replace("..", ".")
		parts.LastName = CapitalizeEach(parts.LastName).Replace("..", ".")
		parts.MiddleNames = CapitalizeEach(parts.MiddleNames).Replace("..", ".")
		' Tokens longer than one character become their uppercased first letter plus ".", e.g.
		' "paul" gives "P." and "j." gives "J.". Single characters are left as they are.
		parts.MiddleInitials =
			String.Join(" ",
						parts.MiddleInitials.Split(" "c).
							 Select(Function(m) If(m.Length > 1, Char.ToUpper(m(0)) & ".", m))
						).Replace("..", ".")

		parts.Title = CapitalizeEach(parts.Title)
		parts.Appellation = CapitalizeEach(parts.Appellation)
		Return parts
	End Function

	Public Function GetNameVariants(parts As NameParts) As NameVariants
		'High-level variants container (uses BuildVariants/BuildMinimalVariants).
		Dim result As New NameVariants
		' Each group holds both titled and untitled strings, so FullDetail and FullMiddleNoTitles
		' receive identical arguments, as do MiddleAsInitialsWithTitle and MiddleAsInitials.
		result.Progressive(ReductionLevel.FullDetail) =
			BuildVariants(parts, includeMiddle:=True, includeSuffix:=True, middleFull:=True)
		result.Progressive(ReductionLevel.MiddleAsInitialsWithTitle) =
			BuildVariants(parts, includeMiddle:=True, includeSuffix:=True, middleFull:=False)
		result.Progressive(ReductionLevel.FullMiddleNoTitles) =
			BuildVariants(parts, includeMiddle:=True, includeSuffix:=True, middleFull:=True)
		result.Progressive(ReductionLevel.MiddleAsInitials) =
			BuildVariants(parts, includeMiddle:=True, includeSuffix:=True, middleFull:=False)
		result.Progressive(ReductionLevel.NoMiddleInitials) =
			BuildVariants(parts, includeMiddle:=False, includeSuffix:=True, middleFull:=False)
		result.Progressive(ReductionLevel.FirstLastOnly) =
			BuildVariants(parts, includeMiddle:=False, includeSuffix:=False, middleFull:=False)
		' Only Standard and StandardWithTitles are filled here, with the same string for both
		' orders.
		result.Progressive(ReductionLevel.Minimal) = BuildMinimalVariants(parts)
		Return result
	End Function

	Private Function BuildVariants(
					parts As NameParts,
					includeMiddle As Boolean,
					includeSuffix As Boolean,
					middleFull As Boolean) As NameVariantsGroup

		'Variant factory - builds for both ordering (LastFirst/FirstLast) & name style options
		' (Standard/First-Initial/Last-Initial) with or without titles.
		Dim variants As New NameVariantsGroup

		For Each style As NameStyle In [Enum].GetValues(GetType(NameStyle))
			For Each order As NameOrder In [Enum].GetValues(GetType(NameOrder))
				' Any NameStyle value added to the enum needs a Case below; otherwise titled stays
				' Nothing when it is assigned.
				Dim fullName As String = BuildName(parts, style, True, order, includeMiddle, includeSuffix, middleFull).Trim
				Dim baseName As String = BuildName(parts, style, False, order, includeMiddle, includeSuffix,
												   middleFull).Trim

				Dim titled As NameDisplayVariants = Nothing
				Dim untitled As NameDisplayVariants = Nothing

				Select Case style
					Case NameStyle.Standard
						titled = variants.StandardWithTitles
						untitled = variants.Standard
					Case NameStyle.FirstInitial
						titled = variants.FirstInitialWithTitles
						untitled = variants.FirstInitial
					Case NameStyle.LastInitial
						titled = variants.LastInitialWithTitles
						untitled = variants.LastInitial
				End Select

				If order = NameOrder.FirstLast Then
					titled.FirstLast.Value = fullName
					untitled.FirstLast.Value = baseName
				Else
					titled.LastFirst.Value = fullName
					untitled.LastFirst.Value = baseName
				End If
			Next
		Next

		Return variants
	End Function

	Private Function BuildMinimalVariants(parts As NameParts) As NameVariantsGroup

		'Minimal reduced variant:
		' FirstInitial, LastName, Appellation, Suffix (if any).
		Dim variants As New NameVariantsGroup
		' "Mary-Ann" gives "MA.", so the result looks like "Smith, MA.". Without a last name, the
		' full first name is used.
		Dim initials = If(parts.FirstName <> "", GetInitials(parts.FirstName), "")
		Dim last = CapitalizeEach(parts.LastName)
		' Without and with titles
		For Each useTitles In New Boolean() {False, True}
			Dim baseName As String = ""

			'Start with optional Prefix Appellation (eg. 'Mr.')
			If parts.Appellation <> "" Then
				If useTitles AndAlso parts.AppellationPosition = "Prefix" Then
					baseName &= parts.Appellation & " "
				End If
			End If

			'Optional Prefix Title (eg. 'Dr.')
			If parts.Title <> "" Then
				If useTitles AndAlso parts.TitlePosition = "Prefix" Then
					baseName &= parts.Title & " "
				End If
			End If

			'Minimal name format - Last name, First initial
			baseName &= If(last <> "", last & ", " & initials, parts.FirstName)

			'Name suffix (e.g, 'JR, SR, III')
			If parts.NameSuffix <> "" Then
				baseName &= " " & parts.NameSuffix
			End If

			'Optional Suffix Title (eg. 'PhD')
			If parts.Title <> "" Then
				If useTitles AndAlso parts.TitlePosition = "Suffix" Then
					baseName &= " " & parts.Title
				End If
			End If

			'Optional Suffix Appellation
			If parts.Appellation <> "" Then
				If useTitles AndAlso parts.AppellationPosition = "Suffix" Then
					baseName &= " " & parts.Appellation
				End If
			End If

			baseName = Regex.Replace(baseName, "\s+", " ").Trim

			' With a last name but no initials, "Smith," becomes "Smith".
			If baseName.EndsWith(",") Then
				baseName = baseName.Substring(0, baseName.Length - 1).TrimEnd()
			End If

			If CBool(useTitles) = True Then
				variants.StandardWithTitles.FirstLast.Value = baseName
				variants.StandardWithTitles.LastFirst.Value = baseName
			Else
				variants.Standard.FirstLast.Value = baseName
				variants.Standard.LastFirst.Value = baseName
			End If
		Next

		Return variants
	End Function

	Public Function GetInitials(name As String) As String
		'Return initials for a name token (or list of tokens).
		'Splitting for hyphens and names and getting the first letter, capitalizes it
		If String.IsNullOrWhiteSpace(name) Then Return ""
		' Hyphens and spaces both split: "Mary-Ann Lee" gives "MAL.".
		Dim tokens = name.Split({"-"c, " "c}, StringSplitOptions.RemoveEmptyEntries)
		Dim initials As String = String.Concat(tokens.Select(Function(w) w(0).ToString().ToUpperInvariant()))

		'Return initials followed by a single period (e.g., WJT.)
		Return initials & ".".Replace("..", ".")
	End Function

	Private Function BuildName(
					parts As NameParts,
					style As NameStyle,
					useTitles As Boolean,
					order As NameOrder,
					includeMiddle As Boolean,
					includeSuffix As Boolean,
					middleFull As Boolean) As String
		'Core string builder for one variant: handles first/last/middle with initials;
		' leading/trailing special characters trimming; different orders; uses the "middleFull" flag; adds or removes selected suffix;
		' includes prefix and suffix Titles/Appellations conditionally based on "useTitles".
		Dim first As String =
				If(parts.FirstName IsNot Nothing, parts.FirstName.Trim("."c), "")
		Dim last As String =
				If(parts.LastName IsNot Nothing, parts.LastName.Trim("."c), "")

		' Apply name style
		If style = NameStyle.FirstInitial AndAlso first <> "" Then first = GetInitials(first)
		If style = NameStyle.LastInitial AndAlso last <> "" Then last = GetInitials(last)

		'Add a trailing period to single initials
		If first.Length = 1 Then first &= "."
		If last.Length = 1 Then last &= "."

		' Build middle name
		Dim middle As String = ""
		If includeMiddle Then
			middle =
				If(middleFull,
				   If(String.IsNullOrWhiteSpace(parts.MiddleNames),
					  parts.MiddleInitials,
					  parts.MiddleNames),
				   parts.MiddleInitials)
		End If

		'If middle is present (contained one or more middle names)
		If middle <> "" Then
			' Single-character tokens get a period: "P" gives "P.". Longer tokens such as "P."
			' or "Al" are kept as they are.
			middle =
				String.Join(" ",
							middle.Split(" "c).
								   Select(Function(m) If(m.Length > 1, m, m & ".")))
		End If

		' Conditionally include name suffix based on the flag
		Dim suffixToInclude As String =
				If(includeSuffix AndAlso parts.NameSuffix <> "", parts.NameSuffix, "")

		' Handle missing parts gracefully
		If String.IsNullOrWhiteSpace(first) AndAlso String.IsNullOrWhiteSpace(last) Then
			Return ""
		End If

		Dim combined As String

		'Top-level name format
		Select Case order
			Case NameOrder.FirstLast
				combined = first & If(middle <> "", " " & middle, "")
				If last <> "" Then
					combined &= " " & last
				End If

			Case Else ' LastFirst
				If last <> "" AndAlso first <> "" Then
					combined =
						If(last <> "", last & ", ", "") & first &
						If(middle <> "", " " & middle, "")

				ElseIf last <> "" Then
					' With no first name, middle names are dropped in LastFirst order.
					combined = last
				Else
					combined = first & If(middle <> "", " " & middle, "")
				End If
		End Select

		'Includes suffixes with ETC (Roman numerals, AKA Jr, Sr, etc)
		If suffixToInclude <> "" Then
			combined &= " " & If(suffixToInclude.All(Function(c) c = "I"c OrElse c = "V"c), suffixToInclude.ToUpper(),
																Capitalize(suffixToInclude))
		End If

		'Phase 2: add prefix/suffix titles and appellations when titles are used
		If useTitles Then
			If parts.Appellation <> "" AndAlso parts.AppellationPosition = "Prefix" Then
				combined = parts.Appellation & " " & combined
			End If

			If parts.Title <> "" AndAlso parts.TitlePosition = "Prefix" Then
				combined = parts.Title & " " & combined
			End If

			If parts.Title <> "" AndAlso parts.TitlePosition = "Suffix" Then
				combined = combined & " " & parts.Title
			End If

			If parts.Appellation <> "" AndAlso parts.AppellationPosition = "Suffix" Then
				combined = combined & " " & parts.Appellation
			End If
		End If

		' Final cleanup
		combined = Regex.Replace(combined, "\s+", " ").Trim()
		' Drops leading commas or periods and a single trailing comma.
		combined = Regex.Replace(combined, "^[,\.]+|[,]$", "") ' Remove leading ,./ trailing commas
		Return combined.Replace("..", ".")
	End Function

	Public Function Format_Prescriber_Name(Name As String) As NameParts
		Return FormatName(Name)


	End Function
End Class
