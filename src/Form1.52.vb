' Loads a saved question set from a text file the user picks into the form's question arrays, then
' resets the question and option selectors to 1 and calls VTest題號b. The file is read one value per
' line through file number 1. Its first line selects one of three layouts, which decides whether
' per-question flags, face sources, fold values and small-pattern records are read from the file
' or given defaults. WWCLEARDATA runs before any question is read, and a failing read closes the
' file and rethrows with the arrays only partly filled.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Drawing2D
Imports System.Drawing.Color
Partial Public Class Form1
	Inherits System.Windows.Forms.Form
	Private Sub 檔案讀取()
		Dim Iget As Integer

		Dim Iread As Integer
		Dim k, I, yy As Integer
		Dim dFileTemp As Boolean
		Dim xoption As Integer
		Dim MaxNumOption As Integer
		Dim FileTemp As String
		Dim SmallGetIfile As Integer
		Iget = 0
		SuFile.ExecutionPath = VB.CurDir()
		SuFile.ExampleDirectoryName = "\展開圖"
		SuFile.ExampleDirectoryName = SuFile.ExecutionPath & "\" & SuFile.ExampleDirectoryName
		SuOpenFile.InitialDirectory = SuFile.ExampleDirectoryName
		SuOpenFile.Filter = "TextFiles(*.txt)|*txt"
		SuOpenFile.AddExtension = True
		SuOpenFile.CheckFileExists = True
		If SuOpenFile.ShowDialog = System.Windows.Forms.DialogResult.OK Then
			SuFile.FileNamePathWhole = SuOpenFile.FileName
		Else
			' Cancelling returns before anything is cleared, so the current data stays as it was.
			Return
		End If

		FileOpen(1, SuFile.FileNamePathWhole, OpenMode.Input)
		Try

		FileTemp = LineInput(1)			 'input 1
		Iread = 1
		dFileTemp = False
		pTest已有題數 = 40
		' A first line equal to this header marks version 2; otherwise the first line is consumed
		' and the file is read as version 1. Both hold questions 0 to 40.
		If FileTemp = "2*********** =================================================" Then
			FileTemp = LineInput(1) 'input 1
			dFileTemp = True
			Iread = 2
		End If
		' A version 3 header also fails the version 2 test, so only this branch runs for it; the
		' line after the header is skipped and the next one gives the highest question index,
		' replacing the default 40.
		If FileTemp = "3*********** =================================================" Then
			FileTemp = LineInput(1)
			dFileTemp = True
			Iread = 3
			pTest已有題數 = CInt(LineInput(1)) 'input 1
		End If

		'****************************************************************************************************

		WWCLEARDATA()

		' The bound is inclusive, so the default 40 means 41 questions. Each question holds a flag
		' (version 3 only), two pTestS values, then six option blocks.
		For xoption = 0 To pTest已有題數		'1~n
			If Iget = 1 Then
				pTestS(xoption, 1) = Vptest框大小.Value
				pTestS(xoption, 2) = Vptest圖大小.Value
			Else
				If Iread = 3 Then
					pTestS(xoption, 0) = CInt(LineInput(1))
				Else
					pTestS(xoption, 0) = 0
				End If
				pTestS(xoption, 1) = CInt(LineInput(1))
				pTestS(xoption, 2) = CInt(LineInput(1))
			End If

			' Each option block holds 第幾圖, 幾邊形, the source text (versions 2 and 3; version 1 uses
			' 立體 for option 0 and 平面 otherwise), 般12折 (version 3, else 0), then the data lines.
			For MaxNumOption = 0 To 5
				pTestPP(xoption, MaxNumOption).第幾圖 = CInt(LineInput(1))
				pTestPP(xoption, MaxNumOption).幾邊形 = CInt(LineInput(1))
				'input 1
				If dFileTemp = True Then
					pTestPP(xoption, MaxNumOption).來自立體平面 = LineInput(1)
				Else
					If MaxNumOption = 0 Then
						pTestPP(xoption, MaxNumOption).來自立體平面 = "立體"
					Else
						pTestPP(xoption, MaxNumOption).來自立體平面 = "平面"
					End If
				End If
				'input 1
				If Iread = 3 Then
					pTestPP(xoption, MaxNumOption).般12折 = LineInput(1)
				Else
					pTestPP(xoption, MaxNumOption).般12折 = 0
				End If

				If pTestPP(xoption, MaxNumOption).第幾圖 <> 0 Then
				End If

				Select Case Iread
					Case 1
						' The data count is (第幾圖+1)×(幾邊形+2)×4 lines; for example 第幾圖=1 and 幾邊形=4
						' give 2×6×4 = 48 lines.
						For k = 0 To pTestPP(xoption, MaxNumOption).第幾圖
							For I = 0 To pTestPP(xoption, MaxNumOption).幾邊形 + 1
								For yy = 0 To 3	  'input 12  '
									pTestData(xoption, MaxNumOption, k, I, yy) = CSng(LineInput(1))
								Next yy
							Next I
						Next k
						' Version 1 stores no small-pattern lines, so slot 0 of each figure gets
						' fixed defaults and the other slots keep whatever the clearing left.
						For k = 0 To pTestPP(xoption, MaxNumOption).第幾圖
							pTestPPSmall(xoption, MaxNumOption, k, 0).Pattern = 0	  'input 12
							pTestPPSmall(xoption, MaxNumOption, k, 0).Rratio = 0.3 'INPUT S1,R ,Theda,vertice
							pTestPPSmall(xoption, MaxNumOption, k, 0).Theda = 0		  'input 12  '			 'output line 4
							pTestPPSmall(xoption, MaxNumOption, k, 0).vertice = 1		  'input 12  '			 'output line 4
						Next k
					Case 2
						For k = 0 To pTestPP(xoption, MaxNumOption).第幾圖
							For I = 0 To pTestPP(xoption, MaxNumOption).幾邊形 + 1
								For yy = 0 To 3	  'input 12  '
									pTestData(xoption, MaxNumOption, k, I, yy) = CSng(LineInput(1))
								Next yy
							Next I
						Next k
						For k = 0 To pTestPP(xoption, MaxNumOption).第幾圖
							' Version 2 reads four values per figure into slot 0 only.
							pTestPPSmall(xoption, MaxNumOption, k, 0).Pattern = CSng(LineInput(1))	  'input 12
							pTestPPSmall(xoption, MaxNumOption, k, 0).Rratio = CSng(LineInput(1)) 'INPUT S1,R ,Theda,vertice
							pTestPPSmall(xoption, MaxNumOption, k, 0).Theda = CSng(LineInput(1)) 'input 12  '			 'output line 4
							pTestPPSmall(xoption, MaxNumOption, k, 0).vertice = CSng(LineInput(1)) 'input 12  '			 'output line 4
						Next k
					Case 3
						For k = 0 To pTestPP(xoption, MaxNumOption).第幾圖
							For I = 0 To pTestPP(xoption, MaxNumOption).幾邊形 + 1
								For yy = 0 To 3	  'input 12  '
									pTestData(xoption, MaxNumOption, k, I, yy) = CSng(LineInput(1))
								Next yy
							Next I
						Next k
						For k = 0 To pTestPP(xoption, MaxNumOption).第幾圖
							' Version 3 reads all ten slots at four lines each, 40 lines per
							' figure; 第幾圖=1 means two figures and 80 lines.
							For SmallGetIfile = 0 To 9
								pTestPPSmall(xoption, MaxNumOption, k, SmallGetIfile).Pattern = CSng(LineInput(1))	  'input 12
								pTestPPSmall(xoption, MaxNumOption, k, SmallGetIfile).Rratio = CSng(LineInput(1)) 'INPUT S1,R ,Theda,vertice
								pTestPPSmall(xoption, MaxNumOption, k, SmallGetIfile).Theda = CSng(LineInput(1)) 'input 12  '			 'output line 4
								pTestPPSmall(xoption, MaxNumOption, k, SmallGetIfile).vertice = CSng(LineInput(1)) 'input 12  '			 'output line 4
							Next SmallGetIfile
						Next k
				End Select

				'input1
				If dFileTemp = True Then
					'multicolor
				Else
					'mono color
				End If

			Next MaxNumOption
		Next xoption

		Dim FileErr() As Integer
		ReDim FileErr(0)
		FileErr(0) = 1
		' The one-element array holds 1, so this closes the same file number opened above.
		FileClose(FileErr)
		Catch
			' Any read or conversion failure closes the file before rethrowing, so the handle is
			' released and the selectors below are not reset.
			FileClose(1)
			Throw
		End Try
		' The selectors return to question 1, option 1 before VTest題號b is called.
		VTest題號.Value = 1
		VTest選項.Value = 1
		VTest題號b()

	End Sub

	''' <summary>
	''' Both dialogs run MeUpdate once the chosen file is accepted.
	''' </summary>
	Private Sub SuSaveFile_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles SuSaveFile.FileOk
		MeUpdate()
	End Sub

	Private Sub SuOpenFile_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles SuOpenFile.FileOk
		MeUpdate()
	End Sub

End Class
