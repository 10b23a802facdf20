Module lastone
    Public Sub LoadLastOne(ByVal markLoaded As Boolean)
        Dim FileNo As Integer
        Try
            ' The product is marked loaded even when no saved file exists.
            If markLoaded Then ProductLoaded(Product) = True
            Select Case Product
                Case ProductType.KM3000
                    If System.IO.File.Exists(My.Application.Info.DirectoryPath & "\lastone.3cp") Then
                        FileNo = FreeFile()
                        FileOpen(FileNo, My.Application.Info.DirectoryPath & "\lastone.3cp", OpenMode.Binary)
                        EE3 = ""
                        EE3 = EE3.PadRight(65536, "0"c)
                        ' Only the text up to the first line break is read.
                        EE3 = LineInput(FileNo) 'Read the first line of the file into a variable.
                        ' Forces exactly 65536 characters. A 100-character line gives the line
                        ' followed by 65436 "0" characters, and a 70000-character line keeps only
                        ' its last 65536.
                        EE3 = Right(EE3 & EE3.PadRight(65536, "0"c), 65536)
                        FileClose(FileNo)
                        frmProgKM3000.UnPackEE3(True)
                    End If
                Case ProductType.KM4000
                    If System.IO.File.Exists(My.Application.Info.DirectoryPath & "\lastone.4cp") Then
                        FileNo = FreeFile()
                        FileOpen(FileNo, My.Application.Info.DirectoryPath & "\lastone.4cp", OpenMode.Binary)
                        EE4 = ""
                        ' Nothing pads this one, so EE4 is as long as the line read.
                        EE4 = LineInput(FileNo) 'Read the first line of the file into a variable.
                        FileClose(FileNo)
                        frmProgKM4000.UnpackEE42()
                    End If
                Case ProductType.KG510B
                    If System.IO.File.Exists(My.Application.Info.DirectoryPath & "\lastone.5cx") Then
                        FileNo = FreeFile()
                        FileOpen(FileNo, My.Application.Info.DirectoryPath & "\lastone.5cx", OpenMode.Binary)
                        EE5X = ""
                        EE5X = EE5X.PadRight(8192, "0"c)
                        ' The Mid statement replaces at most the 8192 characters SaveLastOne
                        ' writes, fewer if the line is shorter, and the rest stays "0". A
                        ' 2304-character line fills positions 1 to 2304.
                        Mid(EE5X, 1, 8192) = LineInput(FileNo) 'Read the first line of the file into a variable.
                        FileClose(FileNo)
                    End If
                Case ProductType.KG510
                    If System.IO.File.Exists(My.Application.Info.DirectoryPath & "\lastone.kfp") Then
                        FileNo = FreeFile()
                        EE5N = ""
                        FileOpen(FileNo, My.Application.Info.DirectoryPath & "\lastone.kfp", OpenMode.Binary)
                        EE5N = EE5N.PadRight(8192, "0"c)
                        Mid(EE5N, 1, 4096) = LineInput(FileNo) 'Read the first line of the file into a variable.
                        FileClose(FileNo)
                    End If
            End Select
        Catch
            ' Read errors are dropped without logging, leaving the buffer as far as it got.
            Err.Clear()
            FileClose(FileNo)
        End Try
    End Sub
    ''' <summary>
    ''' Saves the image of productToSave, which need not be the module-level Product.
    ''' </summary>
    Public Sub SaveLastOne(ByVal productToSave As Integer)
        Dim FileNo As Integer
        SavingLast = True

        'saves the last programmed item to a file
        Select Case productToSave
            Case ProductType.KM3000
                ' Packing comes first so the file holds the current form values.
                frmProgKM3000.PackEE3()
                FileNo = FreeFile()
                FileOpen(FileNo, My.Application.Info.DirectoryPath & "\lastone.3cp", OpenMode.Binary)

                FilePut(FileNo, EE3)
                FileClose(FileNo)
            Case ProductType.KM4000
                frmProgKM4000.PackEE42()
                FileNo = FreeFile()
                FileOpen(FileNo, My.Application.Info.DirectoryPath & "\lastone.4cp", OpenMode.Binary)

                FilePut(FileNo, EE4)
                FileClose(FileNo)
            Case ProductType.KG510B
                frmProgKF510_b.PackEE5X()
                FileNo = FreeFile()
                FileOpen(FileNo, My.Application.Info.DirectoryPath & "\lastone.5cx", OpenMode.Binary)

                ' Mid returns fewer than 8192 characters if EE5X is shorter.
                FilePut(FileNo, Mid(EE5X, 1, 8192))
                FileClose(FileNo)
            Case ProductType.KG510
                frmProgKF510_n.PackEE5N()
                FileNo = FreeFile()
                FileOpen(FileNo, My.Application.Info.DirectoryPath & "\lastone.kfp", OpenMode.Binary)

                ' Only the first 2304 characters are saved, or the whole string if it is shorter.
                FilePut(FileNo, Mid(EE5N, 1, 2304))
                FileClose(FileNo)
        End Select
        SavingLast = False
    End Sub
    Public Sub LoadAll()
        'Loads the last programmed file for all products
        frmProgKM3000.KM3000Startup()
        ' Product must be set before each LoadLastOne, which picks the file by the module-level
        ' Product. Each Startup runs first, so the saved image lands on top of the startup state.
        ' Afterwards Product stays KF510n.
        Product = ProductType.KM3000
        LoadLastOne(True)
        frmProgKM4000.KM4000Startup()
        Product = ProductType.KM4000
        LoadLastOne(True)
        frmProgKF510_b.KF510BStartup()
        Product = ProductType.KG510B
        LoadLastOne(True)
        frmProgKF510_n.KF510NStartup()
        Product = ProductType.KG510
        LoadLastOne(True)
    End Sub

End Module
