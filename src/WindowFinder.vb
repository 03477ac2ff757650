Option Explicit On

Imports System.Collections.ObjectModel

''' <summary>
''' Locates the handle of a visible top-level window by its title text. FindWindowHandle runs two
''' passes of EnumWindows through the shared ProcessWindow callback. First, EnumerateWindowTitles
''' fills windowTitles with lowercased, trimmed captions. Then FindWindowByTitle sets searchTitle,
''' so the callback records a matching handle in FoundWindowHandle instead of collecting titles. The
''' callback's mode depends on the module-level searchTitle, so searches must not overlap.
''' </summary>
Module WindowFinder

#Region "declarations"
	Private Declare Function GetWindowText Lib "user32" Alias "GetWindowTextA" (ByVal hWnd As Integer, ByVal lpString As String, ByVal cch As Integer) As Integer
	Private Declare Function FindWindow Lib "user32" Alias "FindWindowA" (ByVal lpClassName As String, ByVal lpWindowName As String) As Long
	Public Declare Function EnumWindows Lib "user32" Alias "EnumWindows" (ByVal lpEnumFunc As WindowEnumCallback, ByVal lParam As Integer) As Long
	Public Declare Function IsWindowVisible Lib "user32.dll" Alias "IsWindowVisible" (ByVal hWnd As IntPtr) As Boolean

	Private lastHandle As Long
	Public FoundWindowHandle As Long

	Private windowClass As String
	Private windowCaption As String
	Private searchTitle As String
#End Region

#Region "New Function code"
	Public Delegate Function WindowEnumCallback(ByVal hWnd As Integer, ByVal lParam As Integer) As Boolean
	Private windowTitles As Collection(Of String) = New Collection(Of String)

	Public Function FindWindowHandle(ByVal p_caption As String) As Long

		'call the blank window finder function to get a collection of windows regardless of their window text...
		Dim result As Long = 0

		'Check the caption
		EnumerateWindowTitles()
		' Each caption group checks its candidate titles in a fixed priority order, and the first
		' one present in the collected list is resolved to a handle. A caption that matches no
		' group leaves result at 0.
		If p_caption = Resources.UiStrings.BrowserDllCaption() Then
			If windowTitles.Contains(LCase(Resources.UiStrings.WindowsSecurityTitle())) Then
				result = FindWindowByTitle(LCase(Resources.UiStrings.WindowsSecurityTitle()))
			ElseIf windowTitles.Contains(LCase(Resources.UiStrings.AuthenticationRequiredTitle())) Then
				result = FindWindowByTitle(LCase(Resources.UiStrings.AuthenticationRequiredTitle()))
			Else
				Return 0
			End If
		ElseIf p_caption = Resources.UiStrings.ScriptDllCaption() Or p_caption = Resources.UiStrings.AlertDllCaption() Or p_caption = Resources.UiStrings.MessageType() Then
			If windowTitles.Contains(LCase(Resources.UiStrings.MessageFromWebpageTitle())) Then
				result = FindWindowByTitle(LCase(Resources.UiStrings.MessageFromWebpageTitle()))
			ElseIf windowTitles.Contains(LCase(Resources.UiStrings.ScriptErrorTitle())) Then
				result = FindWindowByTitle(LCase(Resources.UiStrings.ScriptErrorTitle()))
			ElseIf windowTitles.Contains(LCase(Resources.UiStrings.SecurityAlertTitle())) Then
				result = FindWindowByTitle(LCase(Resources.UiStrings.SecurityAlertTitle()))
			Else
				result = 0
			End If
		End If
		Return result

	End Function
	Public Function EnumerateWindowTitles() As Collection(Of String)

		'Reinitialise the returned value here.
		windowTitles.Clear()

		'Start the enumeration
		EnumWindows(AddressOf ProcessWindow, 0)

		' This is the shared module collection itself, so a later enumeration clears and refills
		' what callers already hold.
		Return windowTitles

	End Function

	''' <summary>
	''' Returning True keeps EnumWindows going, so if several visible windows share the searched
	''' title, the last one enumerated is left in FoundWindowHandle.
	''' </summary>
	Private Function ProcessWindow(ByVal hWnd As IntPtr, ByVal lParam As Integer) As Boolean

		' GetWindowText writes into this 32767-character buffer, and Trim strips the leftover
		' space padding.
		Dim caption As String = Space(32767)

		'to be used for the non blank window finder
		If IsWindowVisible(hWnd) = True Then

			'add the window caption to the display string, but lowercase
			GetWindowText(CType(hWnd, Integer), caption, 32767)
			Dim title As String = Replace(LCase(Trim(caption)), Resources.UiStrings.NullChar(), Resources.UiStrings.ata())

			'Check the item being added, compared to the finder string.
			If searchTitle = Resources.UiStrings.ata() Then
				windowTitles.Add(title)
			Else
				' Titles are compared in lowercase, which is why callers pass them through LCase.
				If title = LCase(searchTitle) Then
					FoundWindowHandle = CType(hWnd, Long)
				End If
			End If

		End If
		Return True

	End Function
	Private Function FindWindowByTitle(ByVal p_title As String) As Long

		searchTitle = p_title
		' Reset so that a pass with no match returns 0, not a handle from an earlier search.
		FoundWindowHandle = 0

		EnumWindows(AddressOf ProcessWindow, 0)

		' Restoring this switches ProcessWindow back to collecting titles for the next
		' EnumerateWindowTitles call.
		searchTitle = Resources.UiStrings.ata()

		Return FoundWindowHandle
	End Function
#End Region

End Module
