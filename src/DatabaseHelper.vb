Option Explicit On

Imports System.Data.SQLite
Imports System.IO

Imports Nevron.UI.WinForm.Controls

Module DatabaseHelper

#Region "Declarations"

	Public Connection As SQLiteConnection
#End Region

	''' <summary>
	''' Get a specified record from the database - a connection must already be open before calling this function - designed to get a single specified item, like i would a scalar variable.
	''' </summary>
	''' <param name="p_table">the table from which you wish to retrieve the data.</param>
	''' <param name="p_selectfields">the columns you wish to extract; variable into which is returned the (concatenated) result.</param>
	''' <param name="p_criteria">the search condition that should be applied to the query, to define / restrict which specific value you expect to receive back.</param>
	Public Function SelectInteger(
ByVal p_table As String,
ByVal p_selectfields As String,
ByVal p_criteria As String) As Integer

		Dim result As Integer
		Dim statement As String

		Dim reader As SQLiteDataReader
		Dim command As SQLiteCommand

		statement = Resources.UiStrings.CountQueryStart() & p_selectfields & Resources.UiStrings.CountQueryFrom() & p_table & Resources.UiStrings.SingleSpace() & p_criteria

		command = Connection.CreateCommand
		command.CommandText = statement
		reader = command.ExecuteReader()

		While reader.Read()
			result = CInt(reader.Item(0))
		End While

		'Close things down - this should clean up the code.
		reader.Close()
		reader = Nothing
		command.Dispose()
		command = Nothing

		'Return a result to the calling code.
		Return result
	End Function
	''' <summary>
	''' Populates a control with the results of a specified query - a connection must already be open before calling this function
	''' </summary>
	''' <param name="p_control">The control you wish the data to be displayed in</param>
	''' <param name="p_table">The table that is to be queried</param>
	''' <param name="p_selectfields">The column(s) you wish the display into the control; the first column is assumed to be the 'value' of the control, while any subsequent column(s) are treated as data to be displayed.</param>
	''' <param name="p_criteria">Any special search criteria you wish to be applied.</param>
	''' <param name="p_includetag">If true, the second column will be populated into the tag of the control; but if false, all columns are displayed.</param>
	''' <remarks>This function is being adapted to work with both combo and listboxes; hopefully both of the controls are similar enough for it to work, though it looks a bit doubtful.</remarks>
	Public Sub FillNListBox(
ByVal p_control As NListBox,
ByVal p_table As String,
ByVal p_selectfields As String,
ByVal p_criteria As String,
Optional ByVal p_includetag As Boolean = False)
		Dim statement As String
		Dim reader As SQLiteDataReader
		Dim command As SQLiteCommand

		statement = Resources.UiStrings.SelectQueryStart() & p_selectfields & Resources.UiStrings.SelectQueryFrom() & p_table
		statement = statement & Resources.UiStrings.SingleSpace() & p_criteria

		'Set up the command, connection and reader circuit
		command = Connection.CreateCommand
		command.CommandText = statement
		reader = command.ExecuteReader()

		'Clear out any prior content
		p_control.Items.Clear()

		'Read the results (if any) and populate the combobox
		While reader.Read()
			If reader.Item(0) <> Resources.UiStrings.ata() Then
				p_control.Items.Add(UnescapeText(CType(reader.Item(0), String)))
				If p_includetag Then
					p_control.Items.Item(UnescapeText(CType(reader.Item(0), String))).Tag = reader.Item(1)
				End If
			End If
		End While

		'Close things down - this should clean up the code.
		command.Dispose()
		command = Nothing
		reader.Close()
		reader = Nothing
	End Sub
	''' <summary>
	''' Populate a control with data taken from the specified file.
	''' </summary>
	''' <param name="p_filename">The (full path and) filename from which the data should be taken.</param>
	''' <param name="p_control">the control (listbox) into which the data should be populated.</param>
	''' <param name="p_split">the character(s) used in the file to distinguish the fields to be split out; if a split is not required, this parameter should be left out of the call</param>
	''' <param name="p_index">the 'value' field that should be taken from the file - if no split is required, leave this parameter out of the call</param>
	''' <param name="p_clearfirst">indicates whether or not the control should be cleared before data is entered; if not provided the method assumes no (false)</param>
	''' <param name="p_appendfilename">indicates whether the file name of the data file should be appended to each line when populating the control, so that it might be possible to remember which file any given entry in the list was from when the data is extracted. - **list specific**</param>
	Public Sub LoadFileIntoListBox(
ByVal p_filename As String,
ByVal p_control As NListBox,
Optional ByVal p_split As String = "",
Optional ByVal p_index As Integer = 0,
Optional ByVal p_clearfirst As Boolean = False,
Optional ByVal p_appendfilename As Boolean = False)

		Dim item As String

		'Turn the waitcursor on, so we know something's happening
		Application.UseWaitCursor = True

		'Clear out any current data in the control
		If p_clearfirst = True Then
			p_control.Items.Clear()
		End If

		'If the file doesn't yet exist, then create it
		'Think this step is still required - to make sure that there isn't an issue with the file not yet existing when it is first read.
		If Not File.Exists(p_filename) Then
			File.CreateText(p_filename).Close()
		End If

		'Create the input file and read the first item from it
		Dim reader As StreamReader = New StreamReader(p_filename)
		Try
			Dim line As String = reader.ReadLine()

			While line IsNot Nothing
				'Trim off any extra spaces from the line just read
				line = line.Trim

				'Check whether there was anything valid in the line read from the file
				If line.Length > 0 Then

					'If p_split contains a nothing character, then no splitting is required
					If p_split <> Resources.UiStrings.ata() Then
						'Split the line just read in, pulling out the nominated portion of the split result.
						item = line.Split(CType(p_split, System.Char))(p_index)
					Else
						item = line
					End If

					'Make sure that we don't already have an entry for this item
					If p_control.Items.IndexOf(item) = -1 Then
						'Write the item to the listcontrol
						p_control.Items.Add(item)
					End If
				End If

				'Get the next item from the file
				line = reader.ReadLine
			End While

			'Remove any selection from the list
			CType(p_control, System.Windows.Forms.ListBox).SelectedIndex = -1

		Finally
			'Close down the input file
			reader.Close()
			reader = Nothing

			'Turn the waitcursor off, so the system knows we're done
			Application.UseWaitCursor = False
		End Try
	End Sub
	''' <summary>
	''' Writes a record to a specified table in the database
	''' </summary>
	''' <param name="p_table">The table name that you want to add a record to</param>
	''' <param name="p_columns">The field(s) that you want to add data to; delimited by commas</param>
	''' <param name="p_values">The value(s) that you want to put into the nominated fields (in order); delimited by commas</param>
	''' <param name="p_binary1">The first binary object (a file) to pass to the statement as a parameter.</param>
	''' <param name="p_binary2">The second binary object (a file) to pass to the statement as a parameter.</param>
	''' <param name="p_novalueswrapper">If true, p_values is used as given, without the surrounding wrapper.</param>
	''' <remarks>Ideally this should be set up to handle multiple binary fields, but that's some overkill for the moment, as i only need 2.</remarks>
	Public Sub ExecuteWithBlobs(
ByVal p_table As String,
ByVal p_columns As String,
ByVal p_values As String,
Optional ByVal p_binary1() As Byte = Nothing,
Optional ByVal p_binary2() As Byte = Nothing,
Optional ByVal p_novalueswrapper As Boolean = False)

		Dim statement As String
		Dim command As SQLiteCommand

		'Concatenate the insert statement together
		statement = Resources.UiStrings.InsertQueryStart() & p_table & Resources.UiStrings.InsertColumnsStart() & p_columns & Resources.UiStrings.CloseParenthesisSpace()
		If p_novalueswrapper = False Then
			statement = statement & Resources.UiStrings.InsertValuesStart()
		End If
		statement = statement & p_values
		If p_novalueswrapper = False Then
			statement = statement & Resources.UiStrings.InsertValuesEnd()
		End If

		'Trace St;
		Trace.TraceInformation(statement)

		'Set up the command, connection and reader circuit
		command = Connection.CreateCommand
		command.CommandText = statement
		If p_binary1 IsNot Nothing Then command.Parameters.AddWithValue(Resources.UiStrings.Blob1Parameter(), p_binary1)
		If p_binary2 IsNot Nothing Then command.Parameters.AddWithValue(Resources.UiStrings.Blob2Parameter(), p_binary2)
		command.ExecuteNonQuery()
		command.Dispose()
		command = Nothing
	End Sub
	Public Sub UpdateDelimitedRecords(
ByVal p_table As String,
ByVal p_columns As String,
ByVal p_values As String,
ByVal p_criteria As String,
Optional ByVal p_binary1() As Byte = Nothing,
Optional ByVal p_binary2() As Byte = Nothing)

		Dim columns() As String
		Dim values() As String

		Dim statement As String

		Dim command As SQLiteCommand

		columns = Split(p_columns, Resources.UiStrings.CommaText())
		values = Split(p_values, Resources.UiStrings.CommaText())

		statement = Resources.UiStrings.UpdateQueryStart() & p_table & Resources.UiStrings.UpdateSetClause() & Trim(columns(0)) & Resources.UiStrings.UpdateValueStart() & EscapeText(Trim(values(0))) & Resources.UiStrings.SingleQuote()
		For index As Integer = 1 To UBound(columns)
			statement = statement & Resources.UiStrings.CommaSpace() & Trim(columns(index)) & Resources.UiStrings.UpdateValueStart() & EscapeText(Trim(values(index))) & Resources.UiStrings.SingleQuote()
		Next

		statement = statement & Resources.UiStrings.SingleSpace() & p_criteria

		'Trace St;
		Trace.TraceInformation(statement)

		command = Connection.CreateCommand
		command.CommandText = statement
		If p_binary1 IsNot Nothing Then
			statement = Replace(statement, Resources.UiStrings.QuotedBlob1Parameter(), Resources.UiStrings.Blob1Parameter())
			command.Parameters.AddWithValue(Resources.UiStrings.Blob1Parameter(), p_binary1)
		End If
		If p_binary2 IsNot Nothing Then
			statement = Replace(statement, Resources.UiStrings.QuotedBlob2Parameter(), Resources.UiStrings.Blob2Parameter())
			command.Parameters.AddWithValue(Resources.UiStrings.Blob2Parameter(), p_binary2)
		End If
		command.CommandText = statement
		command.ExecuteNonQuery()
		command.Dispose()
		command = Nothing
	End Sub
	''' <summary>
	''' Deletes a specified record from a table - probably needs enhancing to include a primary key field... perhaps...
	''' </summary>
	''' <param name="p_table">the table that contains the data you wish to remove</param>
	''' <param name="p_criteria">the condition that defines which record is to be removed.</param>
	Public Sub RunNonQuery(
ByVal p_table As String,
ByVal p_criteria As String)

		Dim statement As String
		Dim command As SQLiteCommand

		statement = Resources.UiStrings.DeleteQueryStart() & p_table
		statement = statement & Resources.UiStrings.SingleSpace() & p_criteria

		'Trace St;
		Trace.TraceInformation(statement)

		command = Connection.CreateCommand
		command.CommandText = statement
		command.ExecuteNonQuery()
		command.Dispose()

	End Sub
	''' <summary>
	''' Disposes of any instances of a comma in a string, replacing it with a 'hcurly' character, 'unless it is already in the string; in which case, make that two hcurlys; effectively, code it so that any hcurly's that are already in the string are encoded as hcurly-hcurly, so that they can be differentiated from the commas
	''' </summary>
	''' <param name="p_string">the string want to encode</param>
	''' <returns>the encoded string</returns>
	Public Function EscapeText(ByVal p_string As String) As String
		p_string = Replace(p_string, Resources.UiStrings.DoubleQuote(), Resources.UiStrings.EscapedDoubleQuote())
		p_string = Replace(p_string, Resources.UiStrings.SingleQuote(), Resources.UiStrings.EscapedSingleQuote())
		p_string = Replace(p_string, Resources.UiStrings.CommaText(), Resources.UiStrings.EscapedComma())

		'Send the encoded string back whence it was hitherto called.
		Return p_string
	End Function
	''' <summary>
	''' Disposes of any instances of a hcurly character in a string, as well as disposing of any doubles.
	''' </summary>
	''' <param name="p_string">the string want to decode</param>
	''' <returns>the decoded string</returns>
	Public Function UnescapeText(ByVal p_string As String) As String
		p_string = Replace(p_string, Resources.UiStrings.EscapedDoubleQuote(), Resources.UiStrings.DoubleQuote())
		p_string = Replace(p_string, Resources.UiStrings.EscapedSingleQuote(), Resources.UiStrings.SingleQuote())
		p_string = Replace(p_string, Resources.UiStrings.EscapedComma(), Resources.UiStrings.CommaText())

		'Send the decoded string back whence it was hitherto called.
		Return p_string
	End Function
	''' <summary>
	''' Get a single bit of data from the table, that is most commonly used for one-off 'settings' calls.
	''' </summary>
	''' <param name="p_table">the table from which you wish to gain access to the data</param>
	''' <param name="p_selectfields">The column(s) that you are to extract from the table</param>
	''' <param name="p_criteria">the criteria that you need to add to the search criteria</param>
	''' <param name="p_default">the 'default' (or '_nothing') value to return if there is no answer to be given by the query. **wrapper field**</param>
	''' <returns>the value extracted from the database; or p_default if the database gave no result.</returns>
	Public Function SelectString(ByVal p_table As String, ByVal p_selectfields As String, ByVal p_criteria As String, Optional ByVal p_default As String = "") As String
		Dim value As String = p_default
		Dim statement As String
		Dim reader As SQLiteDataReader
		Dim command As SQLiteCommand

		statement = Resources.UiStrings.SelectQueryStart() & p_selectfields & Resources.UiStrings.SelectQueryFrom() & p_table
		statement = statement & Resources.UiStrings.SingleSpace() & p_criteria

		'Set up the command, connection and reader circuit
		command = Connection.CreateCommand
		command.CommandText = statement
		reader = command.ExecuteReader()

		'Get the results
		While reader.Read()
			If TypeOf reader(0) Is DBNull Then
				value = p_default
			Else
				value = UnescapeText(CType(reader(0), String))
			End If
		End While

		'Close things down - this should clean up the code.
		command.Dispose()
		reader.Close()
		reader = Nothing
		command = Nothing

		'Return a result to the calling code.
		Return value
	End Function
	''' <summary>
	''' Populates a control with the results of a specified query - a connection must already be open before calling this function
	''' </summary>
	''' <param name="p_control">The control you wish the data to be displayed in</param>
	''' <param name="p_table">The table that is to be queried</param>
	''' <param name="p_selectfields">The column(s) you wish the display into the control; the first column is assumed to be the 'value' of the control, while any subsequent column(s) are treated as data to be displayed.</param>
	''' <param name="p_criteria">Any special search criteria you wish to be applied.</param>
	''' <param name="p_includetag">If true, the second column will be populated into the tag of the control; but if false, all columns are displayed.</param>
	''' <remarks>This function is being adapted to work with both combo and listboxes; hopefully both of the controls are similar enough for it to work, though it looks a bit doubtful.</remarks>
	Public Sub FillNComboBox(
ByVal p_control As NComboBox,
ByVal p_table As String,
ByVal p_selectfields As String,
ByVal p_criteria As String,
ByVal p_includetag As Boolean)

		Dim statement As String
		Dim reader As SQLiteDataReader
		Dim command As SQLiteCommand

		statement = Resources.UiStrings.SelectQueryStart() & p_selectfields & Resources.UiStrings.SelectQueryFrom() & p_table
		statement = statement & Resources.UiStrings.SingleSpace() & p_criteria

		'Set up the command, connection and reader circuit
		command = Connection.CreateCommand
		command.CommandText = statement
		reader = command.ExecuteReader()

		'Clear out any prior content
		p_control.Items.Clear()

		'Read the results (if any) and populate the combobox
		While reader.Read()
			If reader.Item(0) <> Resources.UiStrings.ata() Then
				p_control.Items.Add(UnescapeText(CType(reader.Item(0), String)))
				If p_includetag Then
					p_control.Items.Item(UnescapeText(CType(reader.Item(0), String))).Tag = reader.Item(1)
				End If
			End If
		End While

		'Close things down - this should clean up the code.
		command.Dispose()
		command = Nothing
		reader.Close()
		reader = Nothing
	End Sub
	''' <summary>
	''' Writes the contents of the combobox to the database.
	''' </summary>
	''' <param name="p_combo">the combo whose items are to be recorded.</param>
	''' <remarks>modified to include a begintransaction / committransaction wrapper, to improve performance</remarks>
	Public Sub SaveNComboBox(ByVal p_combo As NComboBox)
		Dim command As SQLiteCommand
		Dim statement As String

		'First up, delete all entries in the workshops table.
		RunNonQuery(Resources.UiStrings.ComboItemsTable(), Resources.UiStrings.ata())

		Dim transaction As SQLiteTransaction = Connection.BeginTransaction()

		command = Connection.CreateCommand
		statement = Resources.UiStrings.ComboItemInsertQuery()

		'Add in the parameters wrapper field to use in the statement
		Dim parameter As New SQLiteParameter(Resources.UiStrings.ItemParameter())
		command.Parameters.Add(parameter)

		command.CommandText = statement

		For index As Integer = 0 To p_combo.Items.Count - 1

			parameter.Value = EscapeText(p_combo.Items.Item(index).ToString())

			command.ExecuteNonQuery()

		Next

		transaction.Commit()

		command.Dispose()
	End Sub
	Public Sub FillNListViewSubItems(
ByVal p_control As NListView,
ByVal p_table As String,
ByVal p_selectfields As String,
ByVal p_criteria As String,
ByVal p_columncount As Integer,
Optional ByVal p_orderby As String = "")

		Dim statement As String
		Dim reader As SQLiteDataReader
		Dim command As SQLiteCommand

		statement = Resources.UiStrings.SelectQueryStart() & p_selectfields & Resources.UiStrings.SelectQueryFrom() & p_table
		statement = statement & Resources.UiStrings.SingleSpace() & p_criteria
		statement = statement & Resources.UiStrings.SingleSpace() & p_orderby

		'Set up the command, connection and reader circuit
		command = Connection.CreateCommand
		command.CommandText = statement
		reader = command.ExecuteReader()

		'Clear out any prior content
		p_control.Items.Clear()

		'Read the results (if any) and populate the listview
		While reader.Read()

			Dim item As New ListViewItem(UnescapeText(reader.Item(0).ToString))
			item.Name = reader.Item(0).ToString

			For column As Integer = 1 To p_columncount - 1

				item.SubItems.Add(reader.Item(column).ToString)

			Next

			p_control.Items.Add(item)

		End While

		'Close things down - this should clean up the code.
		command.Dispose()
		command = Nothing
		reader.Close()
		reader = Nothing
	End Sub
	Public Sub SaveListBoxRows(ByVal p_list As ListBox)
		Dim command As SQLiteCommand
		Dim statement As String

		'First up, delete all entries in the workshops table.
		RunNonQuery(Resources.UiStrings.ListRowsTable(), Resources.UiStrings.ata())

		Dim transaction As SQLiteTransaction = Connection.BeginTransaction()

		command = Connection.CreateCommand

		Dim parameter As New SQLiteParameter
		statement = Resources.UiStrings.ListRowInsertQuery()
		command.CommandText = statement
		command.Parameters.Add(parameter)

		For index As Int64 = 0 To p_list.Items.Count - 1

			parameter.Value = p_list.Items.Item(CInt(index))

			command.ExecuteNonQuery()

		Next

		transaction.Commit()

		command.Dispose()
	End Sub
	''' <summary>
	''' Gets a collection of data from the database and returns it as an arraylist
	''' </summary>
	''' <param name="p_table">the table from which you wish to return the data</param>
	''' <param name="p_selectfields">the column(s) that you wish to return from the database</param>
	''' <param name="p_criteria">the search criteria that should be applied to return only the records required.</param>
	''' <returns>the arraylist of items to be returned.</returns>
	Public Function SelectList(
ByVal p_table As String,
ByVal p_selectfields As String,
ByVal p_criteria As String) As ArrayList

		Dim reader As SQLiteDataReader
		Dim command As SQLiteCommand
		Dim statement As String
		Dim results As New ArrayList

		statement = Resources.UiStrings.SelectQueryStart() & p_selectfields & Resources.UiStrings.SelectQueryFrom() & p_table
		statement = statement & Resources.UiStrings.SingleSpace() & p_criteria

		'Set up the command, connection and reader circuit
		command = Connection.CreateCommand
		command.CommandText = statement
		reader = command.ExecuteReader()

		'Read the results (if any) and populate the list
		While reader.Read()

			Dim row As String

			'Try populating just the first field
			row = CStr(reader.Item(0))

			'Try appended the subsequent fields to the returned string
			If reader.FieldCount > 1 Then
				row = row & Resources.UiStrings.Colon & reader.Item(1)
			End If

			results.Add(row)

		End While

		'Close things down - this should clean up the code.
		reader.Close()
		reader = Nothing
		command.Dispose()
		command = Nothing

		'Return a result to the calling code.
		Return results
	End Function
	''' <summary>
	''' Updates the database with any database changes that have occurred since the version of the database in the previous version of the app.
	''' </summary>
	''' <remarks>Add all changes to do with the user (ie brought in from the previous version of the user's database) here, and the changes to the program setup will be detected and brought into the user's database as & when i update the software.
	''' Need to include the version of the program for each change, so that when i roll back to an older version of the program, the earlier privious_boot field will not match the version of the program, and so will generate some sort of alert that i might be able to use.</remarks>
	Public Sub UpgradeDatabase()

		If Not AppSettingsModule.Settings.setUpgraded Then
			AppSettingsModule.Settings.Upgrade()
			AppSettingsModule.Settings.setUpgraded = True
			AppSettingsModule.Settings.Save()
		End If

		If GetSchemaVersion() = 1 Then
			ExecuteSql(Resources.UiStrings.CreateBlacklistTableQuery())
			SetSchemaVersion(2)
		End If

		If GetSchemaVersion() = 2 Then
			Trace.TraceInformation(Resources.UiStrings.DatabaseUpgradeTrace())
			ExecuteSql(Resources.UiStrings.CreateComboItemsTableQuery())
			SetSchemaVersion(3)
		End If

		If GetSchemaVersion() = 3 Then
			Trace.TraceInformation(Resources.UiStrings.DatabaseUpgradeTrace())
			ExecuteSql(Resources.UiStrings.CreateListRowsTableQuery())
			SetSchemaVersion(4)
		End If

		If GetSchemaVersion() = 4 Then
			Trace.TraceInformation(Resources.UiStrings.DatabaseUpgradeTrace())
			ExecuteSql(Resources.UiStrings.CreateBlacklistIndexQuery())
			SetSchemaVersion(5)
		End If
	End Sub
	''' <summary>
	''' Executes the string passed to it against the lite database.
	''' </summary>
	''' <param name="p_string">the string to be executed.</param>
	Public Sub ExecuteSql(ByVal p_string As String)
		Dim command As SQLiteCommand

		command = Connection.CreateCommand
		command.CommandText = p_string
		command.ExecuteNonQuery()
		command.Dispose()
	End Sub
	''' <summary>
	''' Gets the current version of and returns it to the calling code.
	''' </summary>
	''' <returns>the version number of the database.</returns>
	Public Function GetSchemaVersion() As Integer
		Dim version As Integer = 0
		Dim reader As SQLiteDataReader
		Dim command As SQLiteCommand

		command = Connection.CreateCommand
		command.CommandText = Resources.UiStrings.SchemaVersionQuery()
		reader = command.ExecuteReader()

		While reader.Read()
			version = CType(reader(0), Integer)
		End While

		command.Dispose()
		command = Nothing
		reader.Close()
		reader = Nothing

		Return version
	End Function
	''' <summary>
	''' Sets a new database version number.
	''' </summary>
	''' <param name="p_newversion">the version number to bs set in the database.</param>
	''' <remarks>this routine assumes that you fully realise that you are trying to change a version number here!</remarks>
	Public Sub SetSchemaVersion(ByVal p_newversion As Integer)
		Dim command As SQLiteCommand

		command = Connection.CreateCommand
		command.CommandText = Resources.UiStrings.SetSchemaVersionQuery() & CStr(p_newversion)
		command.ExecuteNonQuery()
		command.Dispose()
	End Sub
	Public Sub SaveListBoxItems(ByVal p_list As ListBox)
		Dim command As SQLiteCommand
		Dim statement As String

		'First up, delete all entries in the workshops table.
		RunNonQuery(Resources.UiStrings.BlacklistTable(), Resources.UiStrings.ata())

		Dim transaction As SQLiteTransaction = Connection.BeginTransaction()

		command = Connection.CreateCommand
		statement = Resources.UiStrings.BlacklistInsertStart() & AppState.CurrentAccount & Resources.UiStrings.BlacklistInsertEnd()

		'Add in the parameters wrapper field to use in the statement
		Dim parameter As New SQLiteParameter(Resources.UiStrings.UsernameParameter())
		command.Parameters.Add(parameter)

		command.CommandText = statement

		For index As Integer = 0 To p_list.Items.Count - 1

			parameter.Value = p_list.Items.Item(index)

			command.ExecuteNonQuery()

		Next

		transaction.Commit()

		command.Dispose()
	End Sub
	''' <summary>
	''' Checks whether or not a particular user already exists in the database.
	''' </summary>
	''' <param name="p_username">the username that you which checked.</param>
	''' <returns>true if the username is in the database, false otherwise.</returns>
	''' <remarks>The check is made in lowercase, on the basis that MySQL doesn't handle Like in a binary mode. If it did, then this would accept case sensitivity in the username.</remarks>
	Public Function IsRecordPresent(ByVal p_username As String) As Boolean

		Dim criteria As String

		criteria = Resources.UiStrings.LowerUsernameFilter() & Replace(LCase(p_username), Resources.UiStrings.SingleQuote(), Resources.UiStrings.SingleQuote() & Resources.UiStrings.SingleQuote()) & Resources.UiStrings.SingleQuote()

		Return SelectInteger(Resources.UiStrings.BlacklistTable(), Resources.UiStrings.UsernameColumn(), criteria) > 0

	End Function
	''' <summary>
	''' Populates a control with the results of a specified query - a connection must already be open before calling this function
	''' </summary>
	''' <param name="p_control">The control you wish the data to be displayed in</param>
	''' <param name="p_table">The table that is to be queried</param>
	''' <param name="p_selectfields">The column(s) you wish the display into the control; the first column is assumed to be the 'value' of the control, while any subsequent column(s) are treated as data to be displayed.</param>
	''' <param name="p_criteria">Any special search criteria you wish to be applied.</param>
	''' <param name="p_orderby">Any further clause to be appended to the query.</param>
	Public Sub FillNListViewColumns(
ByVal p_control As NListView,
ByVal p_table As String,
ByVal p_selectfields As String,
ByVal p_criteria As String,
Optional ByVal p_orderby As String = "")

		Dim statement As String
		Dim reader As SQLiteDataReader
		Dim command As SQLiteCommand

		statement = Resources.UiStrings.SelectQueryStart() & p_selectfields & Resources.UiStrings.SelectQueryFrom() & p_table
		statement = statement & Resources.UiStrings.SingleSpace() & p_criteria
		statement = statement & Resources.UiStrings.SingleSpace() & p_orderby

		'Set up the command, connection and reader circuit
		command = Connection.CreateCommand
		command.CommandText = statement
		reader = command.ExecuteReader()

		'Clear out any prior content
		p_control.Items.Clear()

		'Read the results (if any) and populate the listview
		While reader.Read()

			Dim item As New ListViewItem(UnescapeText(reader.Item(0).ToString))
			item.Name = reader.Item(0).ToString
			item.SubItems.Add(reader.Item(1).ToString)
			item.SubItems.Add(reader.Item(2).ToString)
			p_control.Items.Add(item)

		End While

		'Close things down - this should clean up the code.
		command.Dispose()
		command = Nothing
		reader.Close()
		reader = Nothing
	End Sub
End Module
