' Loads the program's table files from strDatabase_DIR into shared record arrays, and writes the
' user, PC and finance tables back out. Each reader checks that its file exists, decodes the lines
' with RFE.Decrypt using that table's recursion count, and fills its array from index 0. It then
' adds to the table's record counters and leaves idxCurrent at the running count. If a line cannot
' be converted, the reader closes the file and returns False, so the caller sees a partial load as
' a failure. The writers run the opposite way: they rebuild each active record as one string,
' encode it with RFE.Encrypt, and write a header line first.
Imports Tools.Tools

Partial Public Module DBAdapter
	
	Partial Public Class Read_Database
		
		Public Function db_Data_Ports() As Boolean

			Dim fsrIn As IO.StreamReader
			Dim intPos As Integer, strLine As String, idxVal As Short

			' idxCurrent is shared by every reader, so after a load it holds the count for
			' whichever table was read last.
			idxCurrent = 0
			If Test_Filepath(strData_Ports_FileName) = False Then Return False

			fsrIn = New IO.StreamReader(strDatabase_DIR & strData_Ports_FileName)
			' The first line is the field header. It is kept apart and never parsed as a record.
			strData_Ports_Field_Headers = RFE.Decrypt(fsrIn.ReadLine, intData_Ports_Recursions)
			Do While fsrIn.Peek <> -1
				strLine = RFE.Decrypt(fsrIn.ReadLine(), intData_Ports_Recursions)

				intPos = 1
				If strLine <> "" Then
					Try
						' Fixed-width layout: name in columns 1–30, port in 31–40, level in 41–50
						' and type in 51–60. If a line ends early, Mid returns "" for the missing
						' field, and the cast to a number throws into the Catch.
						Data_Ports(idxVal).strName = Mid(strLine, intPos, 30).Trim()
						intPos += 30
						Data_Ports(idxVal).intPort = Mid(strLine, intPos, 10).Trim()
						intPos += 10
						Data_Ports(idxVal).intLevel = Mid(strLine, intPos, 10).Trim()
						intPos += 10
						Data_Ports(idxVal).intType = Mid(strLine, intPos, 10).Trim()
						intPos += 10
						Data_Ports(idxVal).blnActive_Record = True

						idxVal += 1
						' The counters are added to, not reset here, so loading twice without
						' clearing them keeps counting upward.
						intData_Ports_Records += 1
						intData_Ports_Actual_Records += 1
						idxCurrent = intData_Ports_Records
					Catch
						fsrIn.Close()
						Return False
					End Try
				End If
			Loop
			' A file with fewer than seven port records counts as a failed load, even though the
			' records already read stay in Data_Ports.
			If intData_Ports_Records < 7 Then
				fsrIn.Close()
				Return False
			End If

			fsrIn.Close()
			Return True

		End Function
		
		Public Function db_Data_File_Presets() As Boolean

			Dim fsrIn As IO.StreamReader
			Dim strLine As String, idxVal As Short, strData() As String

			idxCurrent = 0
			If Test_Filepath(strData_File_Presets_FileName) = False Then Return False

			fsrIn = New IO.StreamReader(strDatabase_DIR & strData_File_Presets_FileName)
			strData_File_Presets_Field_Headers = RFE.Decrypt(fsrIn.ReadLine(), intData_File_Presets_Recursions)
			Do While fsrIn.Peek <> -1
				strLine = RFE.Decrypt(fsrIn.ReadLine(), intData_File_Presets_Recursions)

				If strLine <> "" Then
					Try
						' A line that starts with "*" continues the previous record's file data,
						' which lets long data span several lines.
						If Mid(strLine, 1, 1) <> "*" Then
							ReDim strData(10)
							' If the line will not split on "§", Exit Try leaves the Try block, so
							' the line is skipped without being counted and without failing the
							' load.
							If Parse_to_Array(strLine, strData, "§") = False Then Exit Try
							Data_File_Presets(idxVal).strFile_Name = strData(0)
							Data_File_Presets(idxVal).strFile_Directory = strData(1)
							Data_File_Presets(idxVal).strProgram_Relations = strData(2)
							Data_File_Presets(idxVal).strFile_Type = strData(3)
							' CInt and CShort throw on text that is not numeric, which makes the
							' whole load return False.
							Data_File_Presets(idxVal).intFile_Size = CInt(strData(4))
							Data_File_Presets(idxVal).intEncrypted = CShort(strData(5))
							Data_File_Presets(idxVal).intCompressed = CShort(strData(6))
							Data_File_Presets(idxVal).blnFile_System = cint_to_bln(CShort(strData(7)))
							Data_File_Presets(idxVal).strFile_Data = Decompress_WS(strData(8))
							' The marker "[Long File Data]" means the real content follows on "*"
							' lines, so the field is emptied and they are appended to it.
							If Data_File_Presets(idxVal).strFile_Data = "[Long File Data]" Then Data_File_Presets(idxVal).strFile_Data = ""
							Data_File_Presets(idxVal).blnActive_Record = True

							idxVal += 1
							intData_File_Presets_Records += 1
							intData_File_Presets_Actual_Records += 1
							idxCurrent = intData_File_Presets_Records
						Else
							' The text after the "*" is appended to the last record stored. If the
							' file opens with a "*" line, idxVal - 1 is -1, which throws, and the
							' load returns False.
							Data_File_Presets(idxVal - 1).strFile_Data &= Decompress_WS(Mid(strLine, 2, 999))
						End If
					Catch
						fsrIn.Close()
						Return False
					End Try
				End If
			Loop

			fsrIn.Close()
			Return True

		End Function
		
		Public Function db_Data_MCFiles() As Boolean

			Dim fsrIn As IO.StreamReader
			Dim strLine As String, idxVal As Short, strData() As String

			idxCurrent = 0
			If Test_Filepath(strData_MCFiles_FileName) = False Then Return False

			fsrIn = New IO.StreamReader(strDatabase_DIR & strData_MCFiles_FileName)
			strData_MCFiles_Field_Headers = RFE.Decrypt(fsrIn.ReadLine(), intData_MCFiles_Recursions)
			Do While fsrIn.Peek <> -1
				strLine = RFE.Decrypt(fsrIn.ReadLine(), intData_MCFiles_Recursions)

				If strLine <> "" Then
					Try
						If Mid(strLine, 1, 1) <> "*" Then
							ReDim strData(10)
							If Parse_to_Array(strLine, strData, "§") = False Then Exit Try
							Data_MCFiles(idxVal).strFile_Name = strData(0)
							Data_MCFiles(idxVal).strFile_Directory = strData(1)
							Data_MCFiles(idxVal).strProgram_Relations = strData(2)
							Data_MCFiles(idxVal).strFile_Type = strData(3)
							Data_MCFiles(idxVal).intFile_Size = CInt(strData(4))
							Data_MCFiles(idxVal).intEncrypted = CShort(strData(5))
							Data_MCFiles(idxVal).intCompressed = CShort(strData(6))
							Data_MCFiles(idxVal).blnFile_System = cint_to_bln(CShort(strData(7)))
							Data_MCFiles(idxVal).strFile_Data = Decompress_WS(strData(8))
							If Data_MCFiles(idxVal).strFile_Data = "[Long File Data]" Then Data_MCFiles(idxVal).strFile_Data = ""
							Data_MCFiles(idxVal).blnActive_Record = True

							idxVal += 1
							intData_MCFiles_Records += 1
							intData_MCFiles_Actual_Records += 1
							idxCurrent = intData_MCFiles_Records
						Else
							' Same continuation rule as the presets table: the text after "*" is
							' appended to the record parsed just before.
							Data_MCFiles(idxVal - 1).strFile_Data += Decompress_WS(Mid(strLine, 2, 999))
						End If
					Catch
						fsrIn.Close()
						Return False
					End Try
				End If
			Loop

			fsrIn.Close()
			Return True

		End Function
		
		Public Function db_Data_Virus() As Boolean

			Dim fsrIn As IO.StreamReader
			Dim intPos As Integer, strLine As String, idxVal As Short

			idxCurrent = 0
			If Test_Filepath(strData_Virus_FileName) = False Then Return False

			fsrIn = New IO.StreamReader(strDatabase_DIR & strData_Virus_FileName)
			strData_Virus_Field_Headers = RFE.Decrypt(fsrIn.ReadLine(), intData_Virus_Recursions)
			Do While fsrIn.Peek <> -1
				strLine = RFE.Decrypt(fsrIn.ReadLine(), intData_Virus_Recursions)

				intPos = 1
				If strLine <> "" Then
					Try
						' Layout: alias in columns 1–20, malice in 21–30, price in 31–40, class in
						' 41–45, and a description of up to 800 characters from column 46.
						Data_Virus(idxVal).strAlias = Mid(strLine, intPos, 20).Trim()
						intPos += 20
						Data_Virus(idxVal).intMalice = Mid(strLine, intPos, 10).Trim()
						intPos += 10
						Data_Virus(idxVal).intPrice = Mid(strLine, intPos, 10).Trim()
						intPos += 10
						Data_Virus(idxVal).intClass = Mid(strLine, intPos, 5).Trim()
						intPos += 5
						Data_Virus(idxVal).strDescription = Mid(strLine, intPos, 800).Trim()
						intPos += 800
						Data_Virus(idxVal).blnActive_Record = True

						idxVal += 1
						intData_Virus_Records += 1
						intData_Virus_Actual_Records += 1
						idxCurrent = intData_Virus_Records
					Catch
						fsrIn.Close()
						Return False
					End Try
				End If
			Loop

			fsrIn.Close()
			Return True

		End Function
		
		Public Function db_Data_Help() As Boolean

			Dim fsrIn As IO.StreamReader
			Dim intPos As Integer, strLine As String, idxVal As Short

			idxCurrent = 0
			If Test_Filepath(strData_Help_FileName) = False Then Return False

			fsrIn = New IO.StreamReader(strDatabase_DIR & strData_Help_FileName)
			strData_Help_Field_Headers = RFE.Decrypt(fsrIn.ReadLine(), intData_Help_Recursions)
			Do While fsrIn.Peek <> -1
				strLine = RFE.Decrypt(fsrIn.ReadLine(), intData_Help_Recursions)

				intPos = 1
				If strLine <> "" Then
					Try
						' Layout: type in columns 1–10, subject in 11–40, assistant dialog in
						' 41–100, topic in 101–130, and help text of up to 850 characters from
						' column 131.
						Data_Help(idxVal).strType = Mid(strLine, intPos, 10).Trim()
						intPos += 10
						Data_Help(idxVal).strSubject = Mid(strLine, intPos, 30).Trim()
						intPos += 30
						Data_Help(idxVal).strAssistant_Dialog = Mid(strLine, intPos, 60).Trim()
						intPos += 60
						Data_Help(idxVal).strTopic = Mid(strLine, intPos, 30).Trim()
						intPos += 30
						Data_Help(idxVal).strHelp_Data = Mid(strLine, intPos, 850).Trim()
						intPos += 850
						Data_Help(idxVal).blnActive_Record = True

						idxVal += 1
						intData_Help_Records += 1
						intData_Help_Actual_Records += 1
						idxCurrent = intData_Help_Records
					Catch
						fsrIn.Close()
						Return False
					End Try
				End If
			Loop

			fsrIn.Close()
			Return True

		End Function
		
		Public Function db_Data_Passwords() As Boolean

			Dim fsrIn As IO.StreamReader
			Dim strLine As String, idxVal As Short

			idxCurrent = 0
			If Test_Filepath(strData_Passwords_FileName) = False Then Return False

			fsrIn = New IO.StreamReader(strDatabase_DIR & strData_Passwords_FileName)
			' The first two lines are read and thrown away. Password lines are stored exactly as
			' read, with no decryption.
			strLine = fsrIn.ReadLine()
			strLine = fsrIn.ReadLine()
			Do While fsrIn.Peek <> -1
				strLine = fsrIn.ReadLine()
				If strLine <> "" Then
					Try
						Data_Passwords(idxVal) = strLine

						idxVal += 1
						' Only the total counter moves here; this table has no separate
						' actual-record count.
						intData_Passwords_Records += 1
						idxCurrent = intData_Passwords_Records
					Catch
						fsrIn.Close()
						Return False
					End Try
				End If
			Loop

			fsrIn.Close()
			Return True

		End Function
		
		Public Function db_Data_Dialogs() As Boolean

			Dim fsrIn As IO.StreamReader
			Dim strLine As String, idxVal As Short

			idxCurrent = 0
			If Test_Filepath(strData_Dialogs_FileName) = False Then Return False

			fsrIn = New IO.StreamReader(strDatabase_DIR & strData_Dialogs_FileName)
			' This file has no header line, so every line is decoded and checked.
			Do While fsrIn.Peek <> -1
				strLine = RFE.Decrypt(fsrIn.ReadLine(), intData_Dialogs_Recursions)

				Try
					' Lines that begin with "[" are treated as section markers and skipped. Blank
					' lines are skipped too.
					If strLine <> "" AndAlso Mid(strLine, 1, 1) <> "[" Then
						' strData(1) gives a two-slot array: the dialog type and the dialog text,
						' split at "|".
						Dim strData(1) As String
						
						If Parse_to_Array(strLine, strData, "|") Then
							Data_Dialogs(idxVal).intType = CShort(strData(0))
							Data_Dialogs(idxVal).strDialog = strData(1).Trim & "  " 'And a lil spacing inbetween
							Data_Dialogs(idxVal).blnActive_Record = True
							' Dialog_Totals counts dialogs per type, indexed by the type number. A
							' type outside that array's bounds throws, and the load fails.
							Dialog_Totals(Data_Dialogs(idxVal).intType) += 1
	
							idxVal += 1
							intData_Dialogs_Records += 1
							intData_Dialogs_Actual_Records += 1
							idxCurrent = intData_Dialogs_Records
						End If
					End If
				Catch
					fsrIn.Close()
					Return False
				End Try
			Loop

			fsrIn.Close()
			Return True

		End Function
		
		Private Function Test_Filepath(ByVal strDatabase_Filename As String) As Boolean

			' The directory and file name are joined with no separator added, so strDatabase_DIR
			' must already end with one.
			Return IO.File.Exists(strDatabase_DIR & strDatabase_Filename)

		End Function

		Private Function Decompress_WS(ByVal strIncoming As String)

			'When dealing with commands like konami codes, we can't
			'use spaces, so the up up arrow left arrow went to
			'up¡up¡arrow¡left¡arrow and spaces were replaced
			'by the ¡ character in the record which is removed now.
			If strIncoming <> "" Then
				' Each "¡" becomes three spaces; for example, "up¡up" becomes "up   up".
				Return strIncoming.Replace("¡", "   ")
			End If
			' An empty string is returned as it came in.
			Return strIncoming

		End Function
		
	End Class
	
	Partial Public Class Write_Database
		
		Public Sub db_User_Data()

			Dim strDataLine As String, fswOut As IO.StreamWriter

			idxUser_Data = 0
			' This StreamWriter overwrites the file, so the whole table is rewritten from the
			' array each time.
			fswOut = New IO.StreamWriter(strDatabase_DIR & strUser_Data_FileName)
			fswOut.WriteLine(RFE.Encrypt(strUser_Data_Field_Headers, intUser_Data_Recursions))
			' The loop body runs before the bound is tested, so User_Data needs at least one
			' element. The shared idxUser_Data steps through every slot up to GetLength(0).
			Do
				' Inactive slots are left out, so the file holds only live records, written in
				' array order.
				If User_Data(idxUser_Data).blnActive_Record = True Then
					strDataLine = ""
					' Each field goes through Inflate with its own width. Any reader must slice
					' the line using the same widths, in the same order.
					strDataLine &= Inflate(User_Data(idxUser_Data).strName, 10, False, " "c)
					strDataLine &= Inflate(User_Data(idxUser_Data).strPassword, 10, False, " "c)
					strDataLine &= Inflate(User_Data(idxUser_Data).intCharacter, 10, False, " "c)
					strDataLine &= Inflate(User_Data(idxUser_Data).intStrength, 10, False, " "c)
					strDataLine &= Inflate(User_Data(idxUser_Data).intDex, 10, False, " "c)
					strDataLine &= Inflate(User_Data(idxUser_Data).intIntel, 10, False, " "c)
					strDataLine &= Inflate(User_Data(idxUser_Data).intDuffleBagSpace, 10, False, " "c)
					strDataLine &= Inflate(User_Data(idxUser_Data).intPhreakboxPorts, 10, False, " "c)
					strDataLine &= Inflate(User_Data(idxUser_Data).strLocation, 15, False, " "c)
					strDataLine &= Inflate(User_Data(idxUser_Data).intCash, 10, False, " "c)
					strDataLine &= Inflate(User_Data(idxUser_Data).intLoan, 10, False, " "c)
					strDataLine &= Inflate(User_Data(idxUser_Data).intBalance, 10, False, " "c)
					strDataLine &= Inflate(User_Data(idxUser_Data).intAccount, 10, False, " "c)
					strDataLine &= Inflate(User_Data(idxUser_Data).intTimeMonth, 10, False, " "c)
					strDataLine &= Inflate(User_Data(idxUser_Data).intTimeDay, 10, False, " "c)
					strDataLine &= Inflate(User_Data(idxUser_Data).intTimeYear, 10, False, " "c)
					strDataLine &= Inflate(User_Data(idxUser_Data).intTimeHour, 10, False, " "c)
					strDataLine &= Inflate(User_Data(idxUser_Data).intTimeMinute, 10, False, " "c)
					strDataLine &= Inflate(User_Data(idxUser_Data).strTimeAMPM, 10, False, " "c)
					strDataLine &= Inflate(User_Data(idxUser_Data).blnDemo_Mode_Over, 10, False, " "c)
					strDataLine &= Inflate(User_Data(idxUser_Data).intInprisonments, 10, False, " "c)
					strDataLine &= Inflate(User_Data(idxUser_Data).strSOURCE_Company, 30, False, " "c)
					strDataLine &= Inflate(User_Data(idxUser_Data).strRIVAL_Company, 30, False, " "c)
					strDataLine &= Inflate(User_Data(idxUser_Data).strIONIX_Password, 18, False, " "c)
					' The Armstrong flag is added as a plain number with no width, straight after
					' the 18-wide IONIX password.
					strDataLine &= cbln_to_int(User_Data(idxUser_Data).blnArmstrong_Active)
					' The skin path is added only when Patch_114 is set. It has no width, so it
					' runs to the end of the line.
					If Patch_114 Then
						strDataLine &= User_Data(idxUser_Data).strSkin_Path
					End If
					fswOut.WriteLine(RFE.Encrypt(strDataLine, intUser_Data_Recursions))
				End If
				idxUser_Data += 1
			Loop Until idxUser_Data = User_Data.GetLength(0)
			' The shared index is put back to 0 so the next user of idxUser_Data starts from the
			' first record.
			idxUser_Data = 0
			fswOut.Close()

		End Sub
		
		Public Sub db_User_PC()

			Dim strDataLine As String, fswOut As IO.StreamWriter

			idxUser_PC = 0
			fswOut = New IO.StreamWriter(strDatabase_DIR & strUser_PC_FileName)
			fswOut.WriteLine(RFE.Encrypt(strUser_PC_Field_Headers, intUser_PC_Recursions))
			' Same pattern as db_User_Data: every slot is visited, only active ones are written,
			' and User_PC must not be empty.
			Do
				If User_PC(idxUser_PC).blnActive_Record = True Then
					strDataLine = ""
					strDataLine &= Inflate(User_PC(idxUser_PC).strOwner, 10, False, " "c)
					strDataLine &= Inflate(User_PC(idxUser_PC).intSoftwareAge, 10, False, " "c)
					strDataLine &= Inflate(User_PC(idxUser_PC).intPCQ_Version, 10, False, " "c)
					strDataLine &= Inflate(User_PC(idxUser_PC).intPCQ_Space, 10, False, " "c)
					strDataLine &= Inflate(User_PC(idxUser_PC).strNotebook_Model, 20, False, " "c)
					strDataLine &= Inflate(User_PC(idxUser_PC).intBenchmark, 10, False, " "c)
					strDataLine &= Inflate(User_PC(idxUser_PC).intBandwidth, 10, False, " "c)
					strDataLine &= Inflate(User_PC(idxUser_PC).strIP, 15, False, " "c)
					' The firewall flag is given to Inflate like the other fields, with a width of
					' 10.
					strDataLine &= Inflate(User_PC(idxUser_PC).blnFirewall, 10, False, " "c)
					fswOut.WriteLine(RFE.Encrypt(strDataLine, intUser_PC_Recursions))
				End If
				idxUser_PC += 1
			Loop Until idxUser_PC = User_PC.GetLength(0)
			idxUser_PC = 0
			fswOut.Close()

		End Sub
		
		Public Sub db_User_Finance()

			Dim strDataLine As String, fswOut As IO.StreamWriter

			idxUser_Finance = 0
			fswOut = New IO.StreamWriter(strDatabase_DIR & strUser_Finance_FileName)
			fswOut.WriteLine(RFE.Encrypt(strUser_Finance_Field_Headers, intUser_Finance_Recursions))
			' Same pattern again: active finance records are written in array order, and
			' idxUser_Finance ends at 0.
			Do
				If User_Finance(idxUser_Finance).blnActive_Record = True Then
					strDataLine = ""
					strDataLine &= Inflate(User_Finance(idxUser_Finance).strAccountNumber, 10, False, " "c)
					strDataLine &= Inflate(User_Finance(idxUser_Finance).strToFrom, 10, False, " "c)
					strDataLine &= Inflate(User_Finance(idxUser_Finance).strContact, 25, False, " "c)
					strDataLine &= Inflate(User_Finance(idxUser_Finance).strContactNumber, 10, False, " "c)
					strDataLine &= Inflate(User_Finance(idxUser_Finance).intAmount, 10, False, " "c)
					' The time/date field is 20 wide, the last fixed field of the finance record.
					strDataLine &= Inflate(User_Finance(idxUser_Finance).strTimeDate, 20, False, " "c)
					fswOut.WriteLine(RFE.Encrypt(strDataLine, intUser_Finance_Recursions))
				End If
				idxUser_Finance += 1
			Loop Until idxUser_Finance = User_Finance.GetLength(0)
			idxUser_Finance = 0
			fswOut.Close()

		End Sub
		
	End Class
	
End Module
