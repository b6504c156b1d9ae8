' Wraps System.IO file and folder operations and reads CSV files with six header rows into a
' clsDefine.CsvData record. Every method returns True on success and False on failure, showing the
' exception text in a message box instead of throwing, so callers must check the result. List
' outputs come back through ByRef arrays that stay as they were on failure. pfCopyDir calls itself
' for each subfolder, and pfReadCsv sizes each data row from a per-kind column count chosen by its
' type code.
Option Explicit On
Imports System.IO
Imports System.Text

Public Class clsFileIO

    Public Function fpMoveDir(ByVal sFromDir As String, ByVal sToDir As String) As Boolean

        Dim bRet As Boolean = False

        Try
            ' Directory.Move renames or relocates in one step and fails if sToDir already exists;
            ' the message box then shows why.
            Directory.Move(sFromDir, sToDir)

            bRet = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        Return bRet

    End Function

    Public Function pfGetDirs(ByVal sDir As String, _
                               ByVal sWildCard As String, _
                               ByRef sDirOut() As String) As Boolean

        Dim sWorkDir() As String
        Dim bRet As Boolean = False

        Try

            ' With AllDirectories the whole subtree under sDir is searched, and full paths of all
            ' matching folders at any depth are returned.
            sWorkDir = Directory.GetDirectories(sDir, sWildCard, SearchOption.AllDirectories)
            ' Callers cut the entries at the length of a sDir that ends in "\"; where "\" is no
            ' separator the runtime returns sDir & "/" & name, so the added "/" is taken out again.
            If sDir.EndsWith("\") Then sWorkDir = Array.ConvertAll(sWorkDir, Function(s) s.Replace(sDir & "/", sDir))
            sDirOut = sWorkDir
            bRet = True

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        Return bRet

    End Function

    Public Function pfCheckDir(ByVal sDir As String) As Boolean

        Dim bRet As Boolean = False

        Try

            ' Directory.Exists reports False rather than throwing for bad or inaccessible paths,
            ' so this normally returns False without a message.
            If Directory.Exists(sDir) Then
                bRet = True
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        Return bRet

    End Function

    Public Function pfMakeDir(ByVal sDir As String) As Boolean

        Dim bRet As Boolean = False

        Try

            ' CreateDirectory also creates any missing parent folders and succeeds when the folder
            ' already exists.
            Directory.CreateDirectory(sDir)

            bRet = True

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        Return bRet

    End Function

    Public Function pfDeleteDir(ByVal sDir As String) As Boolean

        Dim bRet As Boolean = False

        Try

            ' The True argument deletes recursively, removing every file and subfolder; without it
            ' a non-empty folder would make the call fail.
            Directory.Delete(sDir, True)

            bRet = True

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        Return bRet

    End Function

    ''' <summary>
    ''' Copies the files first, then each subfolder by calling itself with the destination extended
    ''' by that subfolder's name, so the tree is mirrored level by level.
    ''' </summary>
    Public Function pfCopyDir(ByVal sDirFrom As String, ByVal sDirTo As String) As Boolean

        Dim bRet As Boolean = False
        Dim fromSubDir As String
        Dim subFromList As String()

        Dim fileFromList As String()
        Dim fileFromName As String

        Try

            If Directory.Exists(sDirTo) = False Then
                Directory.CreateDirectory(sDirTo)
                ' Attributes are copied only when the destination is newly created, so an existing
                ' destination keeps its own.
                File.SetAttributes(sDirTo, File.GetAttributes(sDirFrom))

            End If


            ' A trailing separator is added so names can be appended with +, e.g. "D:\Out" becomes
            ' "D:\Out\" and a.txt lands at "D:\Out\a.txt".
            If sDirTo(sDirTo.Length - 1) <> Path.DirectorySeparatorChar Then
                sDirTo = sDirTo + Path.DirectorySeparatorChar
            End If

            fileFromList = Directory.GetFiles(sDirFrom)
            For Each fileFromName In fileFromList

                ' The True argument overwrites files already at the destination.
                File.Copy(fileFromName, sDirTo + Path.GetFileName(fileFromName), True)

            Next

            ' Only direct subfolders are listed here; deeper levels are reached through the
            ' recursive call.
            subFromList = Directory.GetDirectories(sDirFrom)
            For Each fromSubDir In subFromList

                ' A subfolder that fails to copy fails the whole copy.
                If Not pfCopyDir(fromSubDir, sDirTo & Path.GetFileName(fromSubDir)) Then Return False

            Next

            bRet = True

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        Return bRet

    End Function

    Public Function pfGetFiles(ByVal sDir As String, _
                               ByVal sWildCard As String, _
                               ByRef sFileOut() As String) As Boolean

        Dim sWorkFile() As String
        Dim bRet As Boolean = False

        Try

            ' Runs the same subtree search as pfGetDirs but for files, with the same "/" repair
            ' when sDir ends in "\".
            sWorkFile = Directory.GetFiles(sDir, sWildCard, SearchOption.AllDirectories)
            If sDir.EndsWith("\") Then sWorkFile = Array.ConvertAll(sWorkFile, Function(s) s.Replace(sDir & "/", sDir))
            sFileOut = sWorkFile
            bRet = True

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        Return bRet

    End Function

    Public Function pfCheckFile(ByVal sFile As String) As Boolean

        Dim bRet As Boolean = False

        Try

            If File.Exists(sFile) Then
                bRet = True
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        Return bRet

    End Function

    Public Function pfDeleteFile(ByVal sFile As String) As Boolean

        Dim bRet As Boolean = False

        Try

            ' File.Delete does not fail when the file is absent from an existing folder, so True
            ' does not prove a file was removed.
            File.Delete(sFile)
            bRet = True

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        Return bRet

    End Function

    Public Function pfCopyFile(ByVal sFileFrom As String, ByVal sFileTo As String, Optional ByVal bMode As Boolean = False) As Boolean

        Dim bRet As Boolean = False

        Try

            ' bMode is the overwrite flag: with the default False an existing sFileTo makes the
            ' copy fail and the method return False.
            File.Copy(sFileFrom, sFileTo, bMode)

            bRet = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        Return bRet

    End Function

    Public Function pfReadCsv(ByVal sType As String, _
                            ByVal csvFileName As String, _
                            ByRef csvData As clsDefine.CsvData) As Boolean

        ' The first six rows go to Header1 to Header6 and each later row n goes to tData(n - 6).
        ' iDtCnt is reset after every row, so ten rows leave it at 4, while a file of one to six
        ' rows leaves it at zero or below.
        Dim alLine As New ArrayList
        Dim fields() As String
        Dim n As Integer
        Dim n1 As Integer
        Dim readText As String = ""
        Dim bRet As Boolean = False

        Dim MyReader As Microsoft.VisualBasic.FileIO.TextFieldParser

        Try

            MyReader = New Microsoft.VisualBasic.FileIO.TextFieldParser(csvFileName, System.Text.Encoding.GetEncoding(932))

            ' Fields are split on commas with quotes honoured, so a quoted value may itself
            ' contain commas; surrounding whitespace is kept.
            MyReader.TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited
            MyReader.Delimiters = New String() {","}
            MyReader.HasFieldsEnclosedInQuotes = True
            MyReader.TrimWhiteSpace = False

            n = 0
            Do While Not MyReader.EndOfData

                fields = MyReader.ReadFields()
                alLine.Add(fields)

                Select Case n

                    Case 0
                        csvData.Header1 = fields

                    Case 1
                        csvData.Header2 = fields

                    Case 2
                        csvData.Header3 = fields

                    Case 3
                        csvData.Header4 = fields

                    Case 4
                        csvData.Header5 = fields

                    Case 5
                        csvData.Header6 = fields

                    Case Else

                        ' tData grows by one for each data row and keeps the earlier rows.
                        ReDim Preserve csvData.tData(n - 6)

                        Select Case sType
                            Case "VA"
                                ' Each row gets one slot past its kind's column count; value column n1
                                ' goes to slot n1 - 1.
                                ReDim csvData.tData(n - 6).fData(P_ColumVA)

                            Case "VV"
                                ReDim csvData.tData(n - 6).fData(P_ColumVV)

                            Case "AA"
                                ReDim csvData.tData(n - 6).fData(P_ColumAA)

                            Case "P1"
                                ReDim csvData.tData(n - 6).fData(P_ColumP1)

                            Case "P2"
                                ReDim csvData.tData(n - 6).fData(P_ColumP2)
                        End Select

                        ' Only the first data row's time is kept as the fallback, so every later
                        ' row with a blank first field takes that time. For example, rows "10:00",
                        ' "10:05", "" give the third row 10:00, not 10:05.
                        If n = 6 Then
                            readText = fields(0)
                        End If
                        If fields(0).Trim = "" Then
                            csvData.tData(n - 6).dtTime = CDate(readText)
                        Else
                            csvData.tData(n - 6).dtTime = CDate(fields(0))
                        End If

                        ' sDtType is set again on every data row, always to the same sType.
                        csvData.sDtType = sType

                        ' Blank values are stored as -99.9. Other values go through CSng, which
                        ' throws on non-numeric text and ends the read with False, as does a row
                        ' with more values than fData has slots.
                        For n1 = 1 To fields.Length - 1
                            If fields(n1).Trim = "" Then
                                csvData.tData(n - 6).fData(n1 - 1) = -99.9
                            Else
                                csvData.tData(n - 6).fData(n1 - 1) = CSng(fields(n1))

                            End If

                        Next

                End Select

                n = n + 1
                csvData.iDtCnt = n - 6

            Loop

            ' Closing on success releases the file handle before True is returned.
            MyReader.Close()

            bRet = True

        Catch ex As Exception
            ' A value that fails to parse leaves the file open unless it is closed here.
            If MyReader IsNot Nothing Then MyReader.Close()
            MessageBox.Show(ex.Message)
        End Try

        Return bRet

    End Function

End Class
