' Keeps a snapshot of the shared CadData record in a temporary binary file, one file per
' KidoPCdaiTotalNo value from 1 to 10, named TCadDataUndoN.DAT under TempPath. TempCad保存 writes
' the current CadData to that file, TempCad読込 reads it back into CadData, and TempCad削除 removes
' it. All three share the fields TempPath, fileNO and CadData with the rest of maincad. A read
' changes CadData only after a save has created the file, since a missing file leaves CadData
' untouched. A KidoPCdaiTotalNo outside 1 to 10 makes each routine do nothing.
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.IO
Imports System.Math
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports Microsoft
Imports Microsoft.VisualBasic.PowerPacks

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Removes the temporary file for the current KidoPCdaiTotalNo if it exists. The ten branches
    ''' differ only in the number in the file name. With no file present, or with KidoPCdaiTotalNo
    ''' outside 1 to 10, nothing happens. There is no error handler, so a failed delete raises to
    ''' the caller.
    ''' </summary>
    Private Sub TempCad削除()
        If KidoPCdaiTotalNo = 1 Then
            ' Dir returns the file name when the file exists and an empty string otherwise, so a
            ' delete is tried only for an existing file. For example, KidoPCdaiTotalNo = 1 checks
            ' TempPath followed directly by TCadDataUndo1.DAT, so TempPath must already end with a
            ' path separator.
            If (Dir(TempPath & "TCadDataUndo1.DAT")) <> "" Then
                ' FozonHenkoChk2 chooses between the System.IO File.Delete and the VB runtime
                ' Kill. Both are given the same single file name with no wildcards, so either way
                ' only that one file is removed.
                If FozonHenkoChk2 = True Then
                    File.Delete(TempPath & "TCadDataUndo1.DAT")
                Else
                    Kill(TempPath & "TCadDataUndo1.DAT")
                End If
            End If
        ElseIf KidoPCdaiTotalNo = 2 Then
            If (Dir(TempPath & "TCadDataUndo2.DAT")) <> "" Then
                If FozonHenkoChk2 = True Then
                    File.Delete(TempPath & "TCadDataUndo2.DAT")
                Else
                    Kill(TempPath & "TCadDataUndo2.DAT")
                End If
            End If
        ElseIf KidoPCdaiTotalNo = 3 Then
            If (Dir(TempPath & "TCadDataUndo3.DAT")) <> "" Then
                If FozonHenkoChk2 = True Then
                    File.Delete(TempPath & "TCadDataUndo3.DAT")
                Else
                    Kill(TempPath & "TCadDataUndo3.DAT")
                End If
            End If
        ElseIf KidoPCdaiTotalNo = 4 Then
            If (Dir(TempPath & "TCadDataUndo4.DAT")) <> "" Then
                If FozonHenkoChk2 = True Then
                    File.Delete(TempPath & "TCadDataUndo4.DAT")
                Else
                    Kill(TempPath & "TCadDataUndo4.DAT")
                End If
            End If
        ElseIf KidoPCdaiTotalNo = 5 Then
            If (Dir(TempPath & "TCadDataUndo5.DAT")) <> "" Then
                If FozonHenkoChk2 = True Then
                    File.Delete(TempPath & "TCadDataUndo5.DAT")
                Else
                    Kill(TempPath & "TCadDataUndo5.DAT")
                End If
            End If
        ElseIf KidoPCdaiTotalNo = 6 Then
            If (Dir(TempPath & "TCadDataUndo6.DAT")) <> "" Then
                If FozonHenkoChk2 = True Then
                    File.Delete(TempPath & "TCadDataUndo6.DAT")
                Else
                    Kill(TempPath & "TCadDataUndo6.DAT")
                End If
            End If
        ElseIf KidoPCdaiTotalNo = 7 Then
            If (Dir(TempPath & "TCadDataUndo7.DAT")) <> "" Then
                If FozonHenkoChk2 = True Then
                    File.Delete(TempPath & "TCadDataUndo7.DAT")
                Else
                    Kill(TempPath & "TCadDataUndo7.DAT")
                End If
            End If
        ElseIf KidoPCdaiTotalNo = 8 Then
            If (Dir(TempPath & "TCadDataUndo8.DAT")) <> "" Then
                If FozonHenkoChk2 = True Then
                    File.Delete(TempPath & "TCadDataUndo8.DAT")
                Else
                    Kill(TempPath & "TCadDataUndo8.DAT")
                End If
            End If
        ElseIf KidoPCdaiTotalNo = 9 Then
            If (Dir(TempPath & "TCadDataUndo9.DAT")) <> "" Then
                If FozonHenkoChk2 = True Then
                    File.Delete(TempPath & "TCadDataUndo9.DAT")
                Else
                    Kill(TempPath & "TCadDataUndo9.DAT")
                End If
            End If
        ElseIf KidoPCdaiTotalNo = 10 Then
            If (Dir(TempPath & "TCadDataUndo10.DAT")) <> "" Then
                If FozonHenkoChk2 = True Then
                    File.Delete(TempPath & "TCadDataUndo10.DAT")
                Else
                    Kill(TempPath & "TCadDataUndo10.DAT")
                End If
            End If

        End If
    End Sub
    ''' <summary>
    ''' Loads CadData from the file TempCad保存 wrote for the current KidoPCdaiTotalNo. If that file
    ''' does not exist, CadData keeps its current content.
    ''' </summary>
    Private Sub TempCad読込()
        ' Any runtime error from open, read or close jumps to ErrorHandler below instead of
        ' reaching the caller.
        On Error GoTo ErrorHandler

        If KidoPCdaiTotalNo = 1 Then
            If Dir(TempPath & "TCadDataUndo1.DAT") <> "" Then
                ' FreeFile hands out the next unused file number. It is kept in the shared fileNO
                ' so that ErrorHandler can close the same number.
                fileNO = FreeFile()
                ' Opens in Binary mode with read access only. The file already exists, as Dir has
                ' just shown.
                FileOpen(fileNO, TempPath & "TCadDataUndo1.DAT", OpenMode.Binary, OpenAccess.Read, OpenShare.Default)
                ' FileGet fills CadData from the start of the file using its declared layout.
                ' CadData must therefore have the same type and layout as when TempCad保存 wrote it,
                ' or the fields come back wrong or the read fails.
                FileGet(fileNO, CadData)
                ' Closing right after the read frees fileNO for the next FreeFile call. It also
                ' releases the file so the other two routines can delete it.
                FileClose(fileNO)
            End If
        ElseIf KidoPCdaiTotalNo = 2 Then
            If Dir(TempPath & "TCadDataUndo2.DAT") <> "" Then
                fileNO = FreeFile()
                FileOpen(fileNO, TempPath & "TCadDataUndo2.DAT", OpenMode.Binary, OpenAccess.Read, OpenShare.Default)
                FileGet(fileNO, CadData)
                FileClose(fileNO)
            End If
        ElseIf KidoPCdaiTotalNo = 3 Then
            If Dir(TempPath & "TCadDataUndo3.DAT") <> "" Then
                fileNO = FreeFile()
                FileOpen(fileNO, TempPath & "TCadDataUndo3.DAT", OpenMode.Binary, OpenAccess.Read, OpenShare.Default)
                FileGet(fileNO, CadData)
                FileClose(fileNO)
            End If
        ElseIf KidoPCdaiTotalNo = 4 Then
            If Dir(TempPath & "TCadDataUndo4.DAT") <> "" Then
                fileNO = FreeFile()
                FileOpen(fileNO, TempPath & "TCadDataUndo4.DAT", OpenMode.Binary, OpenAccess.Read, OpenShare.Default)
                FileGet(fileNO, CadData)
                FileClose(fileNO)
            End If
        ElseIf KidoPCdaiTotalNo = 5 Then
            If Dir(TempPath & "TCadDataUndo5.DAT") <> "" Then
                fileNO = FreeFile()
                FileOpen(fileNO, TempPath & "TCadDataUndo5.DAT", OpenMode.Binary, OpenAccess.Read, OpenShare.Default)
                FileGet(fileNO, CadData)
                FileClose(fileNO)
            End If
        ElseIf KidoPCdaiTotalNo = 6 Then
            If Dir(TempPath & "TCadDataUndo6.DAT") <> "" Then
                fileNO = FreeFile()
                FileOpen(fileNO, TempPath & "TCadDataUndo6.DAT", OpenMode.Binary, OpenAccess.Read, OpenShare.Default)
                FileGet(fileNO, CadData)
                FileClose(fileNO)
            End If
        ElseIf KidoPCdaiTotalNo = 7 Then
            If Dir(TempPath & "TCadDataUndo7.DAT") <> "" Then
                fileNO = FreeFile()
                FileOpen(fileNO, TempPath & "TCadDataUndo7.DAT", OpenMode.Binary, OpenAccess.Read, OpenShare.Default)
                FileGet(fileNO, CadData)
                FileClose(fileNO)
            End If
        ElseIf KidoPCdaiTotalNo = 8 Then
            If Dir(TempPath & "TCadDataUndo8.DAT") <> "" Then
                fileNO = FreeFile()
                FileOpen(fileNO, TempPath & "TCadDataUndo8.DAT", OpenMode.Binary, OpenAccess.Read, OpenShare.Default)
                FileGet(fileNO, CadData)
                FileClose(fileNO)
            End If
        ElseIf KidoPCdaiTotalNo = 9 Then
            If Dir(TempPath & "TCadDataUndo9.DAT") <> "" Then
                fileNO = FreeFile()
                FileOpen(fileNO, TempPath & "TCadDataUndo9.DAT", OpenMode.Binary, OpenAccess.Read, OpenShare.Default)
                FileGet(fileNO, CadData)
                FileClose(fileNO)
            End If
        ElseIf KidoPCdaiTotalNo = 10 Then
            ' For 10 the file name has two digits, TCadDataUndo10.DAT. The check, open, read and
            ' close steps match every other branch.
            If Dir(TempPath & "TCadDataUndo10.DAT") <> "" Then
                fileNO = FreeFile()
                FileOpen(fileNO, TempPath & "TCadDataUndo10.DAT", OpenMode.Binary, OpenAccess.Read, OpenShare.Default)
                FileGet(fileNO, CadData)
                FileClose(fileNO)
            End If
        End If
        ' Keeps the normal path from falling through into ErrorHandler.
        Exit Sub
ErrorHandler:
        ' Closes the number taken before the failure. If the error came before FreeFile, fileNO
        ' still holds whatever number was last stored there.
        FileClose(fileNO)
        ' A failed load closes this form. CadData may then hold whatever FileGet had filled before
        ' the error.
        Me.Close()
    End Sub
    ''' <summary>
    ''' Writes the current CadData to the file chosen by KidoPCdaiTotalNo and replaces any earlier
    ''' copy. A later TempCad読込 with the same number then brings this state back. Values outside 1
    ''' to 10 write nothing. Without an error handler, a failed open or write raises to the caller.
    ''' </summary>
    Private Sub TempCad保存()
          If KidoPCdaiTotalNo = 1 Then
              ' An existing file is deleted first because opening in Binary mode does not truncate
              ' it. If the new CadData took fewer bytes than the old content, the trailing old
              ' bytes would otherwise stay in the file.
              If (Dir(TempPath & "TCadDataUndo1.DAT")) <> "" Then
                  File.Delete(TempPath & "TCadDataUndo1.DAT")
              End If
              ' A fresh number is taken for each save and reused only after the close below.
              fileNO = FreeFile()
              ' The write-only Binary open creates the file anew after the delete above.
              FileOpen(fileNO, TempPath & "TCadDataUndo1.DAT", OpenMode.Binary, OpenAccess.Write, OpenShare.Default)
              ' FilePut writes CadData from the start of the file, in the layout FileGet expects
              ' in TempCad読込.
              FilePut(fileNO, CadData)
              ' Closing flushes the written record and frees fileNO for the next FreeFile call.
              FileClose(fileNO)

          ElseIf KidoPCdaiTotalNo = 2 Then
              If (Dir(TempPath & "TCadDataUndo2.DAT")) <> "" Then
                  File.Delete(TempPath & "TCadDataUndo2.DAT")
              End If
            fileNO = FreeFile()
            FileOpen(fileNO, TempPath & "TCadDataUndo2.DAT", OpenMode.Binary, OpenAccess.Write, OpenShare.Default)
            FilePut(fileNO, CadData)
              FileClose(fileNO)

          ElseIf KidoPCdaiTotalNo = 3 Then
              If (Dir(TempPath & "TCadDataUndo3.DAT")) <> "" Then
                  File.Delete(TempPath & "TCadDataUndo3.DAT")
              End If
              fileNO = FreeFile()
              FileOpen(fileNO, TempPath & "TCadDataUndo3.DAT", OpenMode.Binary, OpenAccess.Write, OpenShare.Default)
              FilePut(fileNO, CadData)
              FileClose(fileNO)

          ElseIf KidoPCdaiTotalNo = 4 Then
              If (Dir(TempPath & "TCadDataUndo4.DAT")) <> "" Then
                  File.Delete(TempPath & "TCadDataUndo4.DAT")
              End If
              fileNO = FreeFile()
              FileOpen(fileNO, TempPath & "TCadDataUndo4.DAT", OpenMode.Binary, OpenAccess.Write, OpenShare.Default)
              FilePut(fileNO, CadData)
              FileClose(fileNO)

          ElseIf KidoPCdaiTotalNo = 5 Then
              If (Dir(TempPath & "TCadDataUndo5.DAT")) <> "" Then
                  File.Delete(TempPath & "TCadDataUndo5.DAT")
              End If
              fileNO = FreeFile()
              FileOpen(fileNO, TempPath & "TCadDataUndo5.DAT", OpenMode.Binary, OpenAccess.Write, OpenShare.Default)
              FilePut(fileNO, CadData)
              FileClose(fileNO)

          ElseIf KidoPCdaiTotalNo = 6 Then
              If (Dir(TempPath & "TCadDataUndo6.DAT")) <> "" Then
                  File.Delete(TempPath & "TCadDataUndo6.DAT")
              End If
              fileNO = FreeFile()
              FileOpen(fileNO, TempPath & "TCadDataUndo6.DAT", OpenMode.Binary, OpenAccess.Write, OpenShare.Default)
              FilePut(fileNO, CadData)
              FileClose(fileNO)

          ElseIf KidoPCdaiTotalNo = 7 Then
              If (Dir(TempPath & "TCadDataUndo7.DAT")) <> "" Then
                  File.Delete(TempPath & "TCadDataUndo7.DAT")
              End If
              fileNO = FreeFile()
              FileOpen(fileNO, TempPath & "TCadDataUndo7.DAT", OpenMode.Binary, OpenAccess.Write, OpenShare.Default)
              FilePut(fileNO, CadData)
              FileClose(fileNO)

          ElseIf KidoPCdaiTotalNo = 8 Then
              If (Dir(TempPath & "TCadDataUndo8.DAT")) <> "" Then
                  File.Delete(TempPath & "TCadDataUndo8.DAT")
              End If
              fileNO = FreeFile()
              FileOpen(fileNO, TempPath & "TCadDataUndo8.DAT", OpenMode.Binary, OpenAccess.Write, OpenShare.Default)
              FilePut(fileNO, CadData)
              FileClose(fileNO)

          ElseIf KidoPCdaiTotalNo = 9 Then
              If (Dir(TempPath & "TCadDataUndo9.DAT")) <> "" Then
                  File.Delete(TempPath & "TCadDataUndo9.DAT")
              End If
              fileNO = FreeFile()
              FileOpen(fileNO, TempPath & "TCadDataUndo9.DAT", OpenMode.Binary, OpenAccess.Write, OpenShare.Default)
              FilePut(fileNO, CadData)
              FileClose(fileNO)

          ElseIf KidoPCdaiTotalNo = 10 Then
              ' For 10 the name again gets two digits, TCadDataUndo10.DAT. The order of delete,
              ' then open, write and close is the same as in every other branch.
              If (Dir(TempPath & "TCadDataUndo10.DAT")) <> "" Then
                  File.Delete(TempPath & "TCadDataUndo10.DAT")
              End If
              fileNO = FreeFile()
              FileOpen(fileNO, TempPath & "TCadDataUndo10.DAT", OpenMode.Binary, OpenAccess.Write, OpenShare.Default)
              FilePut(fileNO, CadData)
              FileClose(fileNO)

          End If

      End Sub

End Class
