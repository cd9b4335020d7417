' Provides shared helpers for a Windows Forms program: default values for empty data, padding and
' cutting strings, Shift_JIS byte counts, decimal rounding, file and folder dialogs, a daily CSV
' log, SQL Server access, and input checks by regular expression. Valid calls LenB to tell
' single-byte text from double-byte text and to check byte lengths. SQL_Async fills a fresh
' DataTable on its own connection for each query. SQL_Sync keeps one connection and command shared
' by all instances, so a transaction begun with trnBegin covers later dbExecuteSQL and
' CreateDataReader calls until trnCommit or trnRollback.
Imports System.Data.SqlClient
Imports System.Text

Public Class VisualBasicHelpers


	''' <summary>
	''' Returns varNul for Nothing, DBNull or an empty string, and varVal unchanged otherwise; e.g.
	''' ValueOrDefault(DBNull.Value, 0) gives 0. Only strings are tested for emptiness, so a numeric
	''' 0 is passed through.
	''' </summary>
	Public Shared Function ValueOrDefault(ByVal varVal As Object, Optional ByVal varNul As Object = "") As Object
		If IsNothing(varVal) Then
			ValueOrDefault = varNul
		Else
			If IsDBNull(varVal) Then
				ValueOrDefault = varNul
			Else
				Dim strType As String
				strType = varVal.GetType().ToString
				' The runtime type name is compared as text, so only an exact System.String
				' reaches the empty-string test.
				If strType = "System.String" Then
					If varVal = "" Then
						ValueOrDefault = varNul
					Else
						ValueOrDefault = varVal
					End If
				Else
					ValueOrDefault = varVal
				End If
			End If
		End If
	End Function


	Public Shared Function Left(ByVal strVal As String, ByVal intLen As Integer) As String
		Left = Strings.Left(strVal, intLen)
	End Function

	''' <summary>
	''' Pads on the right and then cuts: Left("ab","*",4) builds "ab****" and keeps "ab**", while
	''' Left("abcdef","*",4) gives "abcd". StrDup uses only the first character of strChr.
	''' </summary>
	Public Shared Function Left(ByVal strVal As String, strChr As String, ByVal intLen As Integer) As String
		Left = Strings.Left((strVal & StrDup(intLen, strChr)), intLen)
	End Function

	Public Shared Function Right(ByVal strVal As String, ByVal intLen As Integer) As String
		Right = Strings.Right(strVal, intLen)
	End Function

	''' <summary>
	''' Pads on the left and keeps the rightmost intLen characters: Right("7","0",3) builds "0007"
	''' and returns "007".
	''' </summary>
	Public Shared Function Right(ByVal strVal As String, strChr As String, ByVal intLen As Integer) As String
		Right = Strings.Right((StrDup(intLen, strChr) & strVal), intLen)
	End Function

	''' <summary>
	''' Counts bytes as Shift_JIS encodes them, where ASCII and half-width katakana take one byte
	''' and full-width characters take two, so "aあ" gives 3.
	''' </summary>
	Public Shared Function LenB(ByVal strVal As String) As Integer

		Dim enc As Encoding = Encoding.GetEncoding("Shift_JIS")

		LenB = enc.GetByteCount(strVal)
	End Function


	''' <summary>
	''' Scales the value so the kept digits become an integer, then rounds half away from zero:
	''' Round(1.25,1) gives 12.5+0.5=13, which is 1.3, and Round(-1.25,1) gives Fix(-12.5-0.5)=-13,
	''' which is -1.3.
	''' </summary>
	Public Shared Function Round(ByVal value As Decimal, ByVal scale As Integer) As Decimal
		Dim multi As Decimal = CDec(Math.Pow(10, scale))
		If value > 0 Then ' 四捨五入
			Return Int(value * multi + 0.5D) / multi
		Else ' 0 > VALUE > -1 でInt()に 0 を与えると -1 になる為
			Return Fix(value * multi - 0.5D) / multi
		End If
	End Function

	'切り上げ
	Public Shared Function RoundUp(ByVal value As Decimal, ByVal scale As Integer) As Decimal
		' Rounds away from zero at scale digits. [rem] is the scaled fractional part and carries
		' the value's sign: 1.21 at scale 1 gives 12.1, rem 0.1, Int+1=13, so 1.3; -1.21 gives
		' Fix(-12.1)-1=-13, so -1.3. A zero remainder returns the value untouched.
		Dim multi As Decimal = CDec(Math.Pow(10, scale))
		Dim [rem] As Decimal = value * multi - Fix(value * multi)

		'小数点以下にデータが存在する場合
		If [rem] > 0 Then
			Return (Int(value * multi) + 1) / multi


		ElseIf [rem] < 0 Then
			Return (Fix(value * multi) - 1) / multi

		Else
			Return value
		End If

	End Function

	'切り捨て
	Public Shared Function RoundDown(ByVal value As Decimal, ByVal scale As Integer) As Decimal
		' Truncates toward zero at scale digits: 1.29 at scale 1 gives Int(12.9)=12, so 1.2; -1.29
		' gives Fix(-12.9)=-12, so -1.2. Int and Fix agree on the positive branch.
		Dim multi As Decimal = CDec(Math.Pow(10, scale))
		Dim [rem] As Decimal = value * multi - Fix(value * multi)

		'小数点以下にデータが存在する場合
		If [rem] > 0 Then
			Return Int(value * multi) / multi


		ElseIf [rem] < 0 Then
			Return Fix(value * multi) / multi

		Else
			Return value
		End If
	End Function

	''' <summary>
	''' Each dialog returns the chosen path, or "" when the user does not press OK, so callers test
	''' for an empty string. strFileType uses the dialog filter format such as "Text|*.txt".
	''' </summary>
	Public Class DialogEz


		Public Shared Function OpenFile(strFile As String, strFolder As String, strFileType As String) As String

			Dim fileOpen As System.Windows.Forms.OpenFileDialog
			fileOpen = New System.Windows.Forms.OpenFileDialog
			With fileOpen
				' ファイル名
				.FileName = strFile
				' 初期表示するディレクトリ
				.InitialDirectory = strFolder
				' [ファイルの種類]に表示するフィルタ
				.Filter = strFileType
				' [ファイルの種類]の初期表示インデックス
				.FilterIndex = 1
				' ダイアログボックスのタイトル
				.Title = "ファイルを開く"
				' Puts the process's current directory back after the dialog closes, so relative
				' paths elsewhere keep working.
				.RestoreDirectory = True
				' 存在しないファイルの名前が指定された場合に警告を表示する
				.CheckFileExists = True
				' 存在しないパスが指定された場合に警告を表示する
				.CheckPathExists = True
			End With


			If fileOpen.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
				Return fileOpen.FileName
			Else

				Return ""
			End If
		End Function

		Public Shared Function SaveFile(strFile As String, strFolder As String, strFileType As String) As String
			Dim fileSave As System.Windows.Forms.SaveFileDialog

			'インスタンスを作成する    
			fileSave = New System.Windows.Forms.SaveFileDialog
			With fileSave
				.FileName = strFile
				.InitialDirectory = strFolder
				.Filter = strFileType
				.FilterIndex = 1
				.Title = "名前を付けてファイルを保存"
				.RestoreDirectory = True
				' Asks before replacing an existing file; the caller still receives the path only
				' after confirmation.
				.OverwritePrompt = True
				.CheckPathExists = True
			End With


			'ダイアログを表示する 
			If fileSave.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
				Return fileSave.FileName
			Else

				Return ""
			End If

		End Function

		Public Shared Function FolderBrowser(strFolder As String) As String

			Dim folderBrowserDialog1 As New System.Windows.Forms.FolderBrowserDialog()

			With folderBrowserDialog1
				'上部に表示する説明テキストを指定する    
				.Description = "フォルダを選択"
				'ルートフォルダを指定する  
				.RootFolder = Environment.SpecialFolder.Desktop
				'最初に選択するフォルダを指定する    
				'RootFolder が Desktop の時のみ有効になります    
				.SelectedPath = strFolder
				'[新しいフォルダの作成する]ボタンを表示する    
				.ShowNewFolderButton = True
			End With
			'ダイアログを表示する   
			If (folderBrowserDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
				Return folderBrowserDialog1.SelectedPath
			Else

				Return ""
			End If

		End Function

	End Class

	Public Class Log

		''' <summary>
		''' Appends one CSV row per call to a file named after the executable and today's date.
		''' intEvent 0 writes an error row, 1 a warning row, and any other value an info row.
		''' </summary>
		Public Sub Write(intEvent As Integer, strErrMsg As String, Optional strErrNo As String = "", Optional ByVal strPrcName As String = "", Optional ByVal strModName As String = "")
			Dim strFilePathName As String

			strFilePathName = System.Windows.Forms.Application.ExecutablePath

			' E.g. "...\Tool.exe" becomes "...\Tool.yyyyMMdd.log", so a new file begins each day.
			strFilePathName = Replace(strFilePathName, ".exe", "." & Format(Now, "yyyyMMdd")) & ".log"
			strFilePathName = Replace(strFilePathName, ".dll", "." & Format(Now, "yyyyMMdd"))


			' A header row is written when the file is missing or empty, so each daily file starts
			' with exactly one header.
			If Dir(strFilePathName) = "" Then
				My.Computer.FileSystem.WriteAllText(strFilePathName, "レベル,記録日時,発生モジュール,発生プロシージャ,エラー番号, メッセージ" & vbCrLf, True)
			Else
				If My.Computer.FileSystem.GetFileInfo(strFilePathName).Length = 0 Then
					My.Computer.FileSystem.WriteAllText(strFilePathName, "レベル,記録日時,発生モジュール,発生プロシージャ,エラー番号, メッセージ" & vbCrLf, True)
				End If
			End If

			Select Case intEvent
				Case 0
					My.Computer.FileSystem.WriteAllText(strFilePathName, "エラー," & Now & "," & strModName & "," & strPrcName & "," & strErrNo & "," & strErrMsg & vbCrLf, True)
				Case 1
					My.Computer.FileSystem.WriteAllText(strFilePathName, "警告," & Now & "," & strModName & "," & strPrcName & "," & strErrNo & "," & strErrMsg & vbCrLf, True)
				Case Else
					My.Computer.FileSystem.WriteAllText(strFilePathName, "情報," & Now & "," & strModName & "," & strPrcName & "," & strErrNo & "," & strErrMsg & vbCrLf, True)
			End Select
		End Sub

	End Class


#Region "SQL_Async"


	Public Class SQL_Async

		''' <summary>
		''' Fill opens the connection itself and closes it when it is done, so the State check below
		''' normally finds it already closed.
		''' </summary>
		Public Shared Function GetDataTable(strSQL As String) As DataTable
			Dim dbCon As SqlClient.SqlConnection = Nothing
			Dim sda As SqlClient.SqlDataAdapter

			sda = New SqlClient.SqlDataAdapter()
			Dim dtData As New DataTable
			dbCon = New SqlClient.SqlConnection(My.Settings.ConnectionString)
			Dim Cmd As SqlClient.SqlCommand = dbCon.CreateCommand()
			Cmd.CommandText = strSQL
			sda.SelectCommand = Cmd
			sda.Fill(dtData)

			'DB接続クローズ
			If Not IsNothing(dbCon) Then
				If dbCon.State = ConnectionState.Open Then
					dbCon.Close()
				End If
			End If
			dbCon = Nothing

			Return dtData
		End Function

		Public Shared Function GetDataTable(strSQL As String, strConString As String) As DataTable
			Dim dbCon As SqlClient.SqlConnection = Nothing
			Dim sda As SqlClient.SqlDataAdapter
			Dim dtData As DataTable

			' Nothing or "" returns Nothing rather than an empty table, so callers must check the
			' result for Nothing.
			If ValueOrDefault(strConString, "") = "" Then
				Return Nothing
			End If

			sda = New SqlClient.SqlDataAdapter()
			dtData = New DataTable
			dbCon = New SqlClient.SqlConnection(strConString)
			Dim Cmd As SqlClient.SqlCommand = dbCon.CreateCommand()
			Cmd.CommandText = strSQL
			sda.SelectCommand = Cmd
			sda.Fill(dtData)

			'DB接続クローズ
			If Not IsNothing(dbCon) Then
				If dbCon.State = ConnectionState.Open Then
					dbCon.Close()
				End If
			End If
			dbCon = Nothing

			Return dtData
		End Function


	End Class
#End Region

#Region "SQL_Sync"

	Public Class SQL_Sync

		''' <summary>
		''' These fields are Shared, so every new SQL_Sync replaces the connection, command and
		''' transaction for all instances. The newest constructor call always wins, and closes the
		''' connection it replaces, which rolls back a transaction still open there.
		''' </summary>
		Private Shared _dbCon As SqlConnection = Nothing			'SQLコネクション
		''' <summary>
		''' One command object is reused by every method; each call overwrites its CommandText, and
		''' its Transaction is set by trnBegin.
		''' </summary>
		Private Shared _dbCmd As SqlCommand = Nothing
		''' <summary>
		''' Nothing means no transaction is open; trnBegin, trnCommit and trnRollback test this
		''' field.
		''' </summary>
		Private Shared _dbTrn As SqlTransaction = Nothing				'トランザクション（追加）


		''' <summary>
		''' Closes any earlier shared connection before opening a new one from the settings string.
		''' If Open throws, _dbCon still holds the unopened connection and conIsOpen reports False.
		''' </summary>
		Sub New()
			If Not IsNothing(_dbCon) Then _dbCon.Close()
			_dbTrn = Nothing
			_dbCon = New SqlConnection(My.Settings.ConnectionString)
			_dbCon.Open()

			_dbCmd = _dbCon.CreateCommand

		End Sub

		Sub New(strConString As String)
			If Not IsNothing(_dbCon) Then _dbCon.Close()
			_dbTrn = Nothing
			_dbCon = New SqlConnection(strConString)
			_dbCon.Open()

			_dbCmd = _dbCon.CreateCommand

		End Sub


		''' <summary>
		''' Derives a name from the attached database file: "|DataDirectory|\App.mdf" loses its
		''' pipes, GetName keeps "App.mdf", and the text after the last dot is cut, giving "App".
		''' </summary>
		Public ReadOnly Property conDBname As String
			Get
				Dim dbSource As New SqlClient.SqlConnectionStringBuilder()
				Dim intCnt As Integer

				dbSource.ConnectionString = _dbCon.ConnectionString

				conDBname = dbSource.AttachDBFilename.Replace("|", "")

				'ファイル名のみ取得
				conDBname = My.Computer.FileSystem.GetName(conDBname)

				' 直後の逆順 (右から数えて)で見つかった "."までの文字列を返す
				intCnt = InStrRev(conDBname, ".")

				'拡張子が付与されていれば削除
				If intCnt <> 0 Then
					' 逆順(右から数えて)で見つかった "."までの文字を削除した文字列を返す
					conDBname = Mid(conDBname, 1, intCnt - 1)
				End If

				Return conDBname
			End Get
		End Property

		''' <summary>
		''' False both when no connection was ever created and when it is not open.
		''' </summary>
		Public ReadOnly Property conIsOpen As Boolean
			Get
				If Not IsNothing(_dbCon) Then
					conIsOpen = _dbCon.State = ConnectionState.Open
				Else
					conIsOpen = False
				End If
			End Get
		End Property


		''' <summary>
		''' データリーダーの作成
		''' </summary>
		''' <param name="strSQL">SQL文</param>
		''' <returns>データリーダー</returns>
		Public Function CreateDataReader(strSQL As String) As SqlDataReader
			' The reader keeps the shared connection busy; it must be closed before another
			' command runs there, unless the connection string enables MultipleActiveResultSets.
			_dbCmd.CommandText = strSQL
			Return _dbCmd.ExecuteReader
		End Function


		''' <summary>
		''' Returns the row count reported by ExecuteNonQuery, which is -1 for statements that
		''' report no rows.
		''' </summary>
		Public Function dbExecuteSQL(strSQL As String) As Integer
			Dim intRec As Integer = 0

			_dbCmd.CommandText = strSQL
			intRec = _dbCmd.ExecuteNonQuery

			Return intRec
		End Function

		' トランザクションを開始します。
		Public Function trnBegin() As Integer
			Dim intRec As Integer = 0

			' Starts a transaction only when none is open, so a repeated trnBegin joins the
			' current one. The result is always 0.
			If IsNothing(_dbTrn) Then

				_dbTrn = _dbCon.BeginTransaction

				' The shared command must be enlisted; SqlClient refuses to execute a command on a
				' connection with a pending local transaction unless the command carries that
				' transaction.
				_dbCmd.Transaction = _dbTrn

			End If

			Return intRec
		End Function


		' トランザクションを確定します。
		Public Function trnCommit() As Integer
			Dim intRec As Integer = 0

			' Does nothing when no transaction is open; clearing the field lets the next trnBegin
			' start a new one.
			If Not IsNothing(_dbTrn) Then
				_dbTrn.Commit()
				_dbTrn = Nothing
			End If

			Return intRec
		End Function


		' トランザクションを解消します。
		Public Function trnRollback() As Integer
			Dim intRec As Integer = 0

			' Does nothing when no transaction is open, so it is harmless to call in an error
			' path.
			If Not IsNothing(_dbTrn) Then
				_dbTrn.Rollback()
				_dbTrn = Nothing
			End If

			Return intRec
		End Function

		''' <summary>
		''' ログファイルを最小化します。
		''' </summary>
		''' <returns>成功したにレコード数を返します。
		''' </returns>
		Public Function dbShrink() As Integer
			Dim intRec As Integer = 0

			' Shrinks the file whose logical name is taken to be conDBname, with a target size of
			' 0; TRUNCATEONLY frees only unused space at the end of the file.
			_dbCmd.CommandText = "DBCC SHRINKFILE ( " & conDBname & " , 0, TRUNCATEONLY)"
			intRec = _dbCmd.ExecuteNonQuery

			Return intRec
		End Function

		''' <summary>
		''' データベースをバックアップします。
		''' </summary>
		''' <param name="strFile">保存ファイル</param>
		''' <param name="blnOw">上書き(False:追記)</param>
		''' <returns>成功したにレコード数を返します。</returns>
		Public Function dbBackup(strFile As String, Optional blnOw As Boolean = True) As Integer
			Dim intRec As Integer = 0
			Dim dbSource As SqlClient.SqlConnectionStringBuilder = Nothing
			Dim strDB As String

			dbSource = New SqlClient.SqlConnectionStringBuilder()
			dbSource.ConnectionString = _dbCon.ConnectionString

			' The database is named by Initial Catalog, or else by the attached file's name.
			strDB = dbSource("Initial Catalog").ToString()
			If strDB = "" Then strDB = conDBname

			' FORMAT writes a new media header that replaces earlier backups in the file; NOFORMAT
			' appends to the existing media set.
			If blnOw Then
				_dbCmd.CommandText = "BACKUP DATABASE " & strDB & " TO DISK = @strFile WITH FORMAT"
			Else
				_dbCmd.CommandText = "BACKUP DATABASE " & strDB & " TO DISK = @strFile WITH NOFORMAT"
			End If

			' Parameters are cleared before and after, so the shared command carries no @strFile
			' into later dbExecuteSQL calls.
			_dbCmd.Parameters.Clear()
			_dbCmd.Parameters.AddWithValue("@strFile", strFile)
			intRec = _dbCmd.ExecuteNonQuery
			_dbCmd.Parameters.Clear()

			Return intRec
		End Function
	End Class

#End Region


#Region "Valid"

	''' <summary>
	''' Each length-aware check builds a quantifier the same way: min&gt;0 with max=0 gives
	''' "{min,}", max&gt;0 gives "{min,max}", and anything else gives "+". E.g. IsNumber("123",2,3)
	''' tests "^[0-9]{2,3}$" and is True; with min 0 and max 3, "{0,3}" also accepts "".
	''' </summary>
	Public Class Valid

		Public Shared Function IsAlphabet(strVal As String, Optional intMinDigit As Integer = 0, Optional intMaxDigit As Integer = 0) As Boolean
			Dim strRegEx As String

			If (intMinDigit > 0 And intMaxDigit = 0) Then
				strRegEx = "{" & intMinDigit & ",}"
			ElseIf (intMaxDigit > 0) Then
				strRegEx = "{" & intMinDigit & "," & intMaxDigit & "}"
			Else
				strRegEx = "+"
			End If


			Return System.Text.RegularExpressions.Regex.IsMatch(strVal, "^[a-zA-Z]" & strRegEx & "$")
		End Function

		Public Shared Function IsNumber(strVal As String, Optional intMinDigit As Integer = 0, Optional intMaxDigit As Integer = 0) As Boolean
			Dim strRegEx As String

			If (intMinDigit > 0 And intMaxDigit = 0) Then
				strRegEx = "{" & intMinDigit & ",}"
			ElseIf (intMaxDigit > 0) Then
				strRegEx = "{" & intMinDigit & "," & intMaxDigit & "}"
			Else
				strRegEx = "+"
			End If

			Return System.Text.RegularExpressions.Regex.IsMatch(strVal, "^[0-9]" & strRegEx & "$")
		End Function

		Public Shared Function IsNumberSign(strVal As String, Optional intMinDigit As Integer = 0, Optional intMaxDigit As Integer = 0) As Boolean
			Dim strRegEx As String

			If (intMinDigit > 0 And intMaxDigit = 0) Then
				strRegEx = "{" & intMinDigit & ",}"
			ElseIf (intMaxDigit > 0) Then
				strRegEx = "{" & intMinDigit & "," & intMaxDigit & "}"
			Else
				strRegEx = "+"
			End If

			' The sign is optional and is not counted: "-12" passes with a maximum of 2.
			Return System.Text.RegularExpressions.Regex.IsMatch(strVal, "^[+\-]?[0-9]" & strRegEx & "$")
		End Function

		Public Shared Function IsSingleByte(strVal As String, Optional intMinDigit As Integer = 0, Optional intMaxDigit As Integer = 0) As Boolean
			Dim strRegEx As String
			Dim intLen As Integer
			Dim intByte As Integer

			intLen = Len(strVal)
			intByte = VisualBasicHelpers.LenB(strVal)

			' Equal character and byte counts mean every character is one byte in Shift_JIS. The
			' \w test then rejects spaces and punctuation even though they are single-byte.
			If intLen = intByte Then
				If (intMinDigit > 0 And intMaxDigit = 0) Then
					strRegEx = "{" & intMinDigit & ",}"
				ElseIf (intMaxDigit > 0) Then
					strRegEx = "{" & intMinDigit & "," & intMaxDigit & "}"
				Else
					strRegEx = "+"
				End If

				Return System.Text.RegularExpressions.Regex.IsMatch(strVal, "^\w" & strRegEx & "$")

			Else
				Return False

			End If


		End Function

		Public Shared Function IsDoubleByte(strVal As String, Optional intMinDigit As Integer = 0, Optional intMaxDigit As Integer = 0) As Boolean
			Dim strRegEx As String
			Dim intLen As Integer
			Dim intByte As Integer

			intLen = Len(strVal)
			intByte = VisualBasicHelpers.LenB(strVal)

			' Twice as many bytes as characters means every character is two bytes in Shift_JIS.
			If intLen * 2 = intByte Then
				If (intMinDigit > 0 And intMaxDigit = 0) Then
					strRegEx = "{" & intMinDigit & ",}"
				ElseIf (intMaxDigit > 0) Then
					strRegEx = "{" & intMinDigit & "," & intMaxDigit & "}"
				Else
					strRegEx = "+"
				End If

				Return System.Text.RegularExpressions.Regex.IsMatch(strVal, "^\w" & strRegEx & "$")

			Else
				Return False

			End If

		End Function


		Public Shared Function IsDoubleByteHiragana(strVal As String, Optional intMinDigit As Integer = 0, Optional intMaxDigit As Integer = 0) As Boolean
			Dim strRegEx As String

			If (intMinDigit > 0 And intMaxDigit = 0) Then
				strRegEx = "{" & intMinDigit & ",}"
			ElseIf (intMaxDigit > 0) Then
				strRegEx = "{" & intMinDigit & "," & intMaxDigit & "}"
			Else
				strRegEx = "+"
			End If

			' \p{IsHiragana} is the Unicode Hiragana block, so every character must come from it.
			Return System.Text.RegularExpressions.Regex.IsMatch(strVal, "^\p{IsHiragana}" & strRegEx & "$")
		End Function

		Public Shared Function IsDoubleByteKatakana(strVal As String, Optional intMinDigit As Integer = 0, Optional intMaxDigit As Integer = 0) As Boolean
			Dim strRegEx As String

			If (intMinDigit > 0 And intMaxDigit = 0) Then
				strRegEx = "{" & intMinDigit & ",}"
			ElseIf (intMaxDigit > 0) Then
				strRegEx = "{" & intMinDigit & "," & intMaxDigit & "}"
			Else
				strRegEx = "+"
			End If

			' Only the full-width Katakana block counts, so half-width katakana fail.
			Return System.Text.RegularExpressions.Regex.IsMatch(strVal, "^\p{IsKatakana}" & strRegEx & "$")
		End Function

		Public Shared Function IsDoubleByteKanji(strVal As String, Optional intMinDigit As Integer = 0, Optional intMaxDigit As Integer = 0) As Boolean
			Dim strRegEx As String

			If (intMinDigit > 0 And intMaxDigit = 0) Then
				strRegEx = "{" & intMinDigit & ",}"
			ElseIf (intMaxDigit > 0) Then
				strRegEx = "{" & intMinDigit & "," & intMaxDigit & "}"
			Else
				strRegEx = "+"
			End If

			' Matches only the CJK Unified Ideographs block; ideographs from extension blocks
			' fail.
			Return System.Text.RegularExpressions.Regex.IsMatch(strVal, "^\p{IsCJKUnifiedIdeographs}" & strRegEx & "$")
		End Function


		Public Shared Function IsDateSlashYYYYMMDD(strVal As String) As Boolean
			Dim blnRes As Boolean
			' The pattern fixes the layout, and IsDate then rejects impossible days such as a 30th
			' of February.
			blnRes = System.Text.RegularExpressions.Regex.IsMatch(strVal, "^[0-9]{4}[/][0-9]{2}[/][0-9]{2}$")

			If blnRes Then
				blnRes = IsDate(strVal)
			End If
			Return blnRes
		End Function

		Public Shared Function IsDateYYYYMMDD(strVal As String) As Boolean
			Dim blnRes As Boolean
			blnRes = System.Text.RegularExpressions.Regex.IsMatch(strVal, "^[0-9]{8}$")
			Dim strDate As String

			If blnRes Then
				' The eight digits are rewritten in slash form so that IsDate checks the calendar.
				strDate = Mid(strVal, 1, 4) & "/" & Mid(strVal, 5, 2) & "/" & Mid(strVal, 7, 2)

				blnRes = IsDate(strDate)
			End If
			Return blnRes
		End Function

		Public Shared Function IsDateSlashYYMMDD(strVal As String) As Boolean
			Dim blnRes As Boolean
			blnRes = System.Text.RegularExpressions.Regex.IsMatch(strVal, "^[0-9]{2}[/][0-9]{2}[/][0-9]{2}$")
			Dim strDate As String

			If blnRes Then
				' The century is fixed, so years 00 to 99 are read as 2000 to 2099.
				strDate = "20" & strVal
				blnRes = IsDate(strDate)
			End If
			Return blnRes
		End Function

		Public Shared Function IsDateYYMMDD(strVal As String) As Boolean
			Dim blnRes As Boolean
			blnRes = System.Text.RegularExpressions.Regex.IsMatch(strVal, "^[0-9]{6}$")
			Dim strDate As String

			If blnRes Then
				strDate = "20" & Mid(strVal, 1, 2) & "/" & Mid(strVal, 3, 2) & "/" & Mid(strVal, 5, 2)

				blnRes = IsDate(strDate)
			End If
			Return blnRes
		End Function


		''' <summary>
		''' Integer digits run from 1 up to intIntDigit, and the decimal part is optional with 1 up
		''' to intDecDigit digits; 0 means no limit. With (2,2), "12.34" passes, while "12.345" and
		''' "12." fail.
		''' </summary>
		Public Shared Function IsDigit(strVal As String, Optional intIntDigit As Integer = 0, Optional intDecDigit As Integer = 0) As Boolean
			Dim strIntDigit As String = "+"
			Dim strDecDigit As String = "+"

			If intIntDigit > 0 Then
				strIntDigit = "{1" & "," & intIntDigit & "}"
			End If

			If intDecDigit > 0 Then
				strDecDigit = "{1" & "," & intDecDigit & "}"
			End If
			Return System.Text.RegularExpressions.Regex.IsMatch(strVal, "^[0-9]" & strIntDigit & "(\.[0-9]" & strDecDigit & ")?$")
		End Function

		Public Shared Function IsDigitSign(strVal As String, Optional intIntDigit As Integer = 0, Optional intDecDigit As Integer = 0) As Boolean
			Dim strIntDigit As String = "+"
			Dim strDecDigit As String = "+"

			If intIntDigit > 0 Then
				strIntDigit = "{1" & "," & intIntDigit & "}"
			End If

			If intDecDigit > 0 Then
				strDecDigit = "{1" & "," & intDecDigit & "}"
			End If

			Return System.Text.RegularExpressions.Regex.IsMatch(strVal, "^[+\-]?[0-9]" & strIntDigit & "(\.[0-9]" & strDecDigit & ")?$")
		End Function

		Public Shared Function IsByteLength(strVal As String, intByte As Integer) As Boolean
			Dim intSize As Integer

			intSize = VisualBasicHelpers.LenB(strVal)

			' True when the Shift_JIS byte count fits: "あいう" is 6 bytes, so it passes at 6 and
			' fails at 5.
			If intSize > intByte Then
				Return False
			Else
				Return True
			End If

		End Function

		Public Shared Function IsTel(strVal As String) As Boolean
			' Needs hyphens: a first group of 2 to 5 digits that starts with 0 and then a non-zero
			' digit, then 1 to 4 digits, then 3 or 4 digits.
			Return System.Text.RegularExpressions.Regex.IsMatch(strVal, "^0[1-9]{1}[0-9]{0,3}[\-][0-9]{1,4}[\-][0-9]{3,4}$")
		End Function

		Public Shared Function IsZip(strVal As String) As Boolean
			' Three digits, a hyphen, then four digits.
			Return System.Text.RegularExpressions.Regex.IsMatch(strVal, "^[0-9]{3}[\-][0-9]{4}$")
		End Function

		''' <summary>
		''' E-Mailアドレス チェック
		''' </summary>
		Public Shared Function IsMailAddress(strVal As String) As Boolean
			' The local part and each domain label must start and end with a letter or digit, and
			' the last label is 2 to 9 letters.
			Return System.Text.RegularExpressions.Regex.IsMatch(strVal, "^([0-9a-zA-Z]([-.\w]*[0-9a-zA-Z])*@([0-9a-zA-Z][-\w]*[0-9a-zA-Z]\.)+[a-zA-Z]{2,9})$")
		End Function

		Public Shared Function IsURL(strVal As String) As Boolean
			' Accepts the http, https, ftp and ftps schemes, an optional port and a path made of
			' the listed characters.
			Return System.Text.RegularExpressions.Regex.IsMatch(strVal, "^(ht|f)tp(s?)\:\/\/[0-9a-zA-Z]([-.\w]*[0-9a-zA-Z])*(:[0-9]*)*(\/?)([a-zA-Z0-9\-\.\?\,\'\/\\\+&amp;%\$#_=]*)?$")
		End Function

		Public Shared Function IsNotInvalidCharFile(strVal As String) As Boolean
			' True when none of \ / : * ? " < > | appears; the pipes inside the class are literal
			' characters.
			Return Not System.Text.RegularExpressions.Regex.IsMatch(strVal, "^.*[\\|/|:|\*|?|\""|<|>|\|].*$")
		End Function

		Public Shared Function IsNotInvalidCharPath(strVal As String) As Boolean
			' Unlike the file-name check, \ and : are allowed, so drive letters and folder
			' separators pass.
			Return Not System.Text.RegularExpressions.Regex.IsMatch(strVal, "^.*[/|\*|?|\""|<|>|\|].*$")
		End Function

	End Class

#End Region

End Class
