' Fills four list boxes on frmMainPage with the subfolder names found under the application's
' DataBase directory, one list per category folder: NPP, H2GP, H2S and H2T at list indexes 0 to 3.
' ShowFolderList checks each category folder in turn. If the folder exists, it calls
' ListSubFolders, which clears that list and adds each subdirectory name. If the folder is absent,
' it creates it and leaves that list as it was. ShowFolderList_Old does the same job through a
' late-bound Scripting.FileSystemObject, first storing the names in the shared Folder_* arrays and
' NFolders_* counters, then clearing and refilling each list.
Option Strict Off
Option Explicit On

Imports System.IO

Module Module1Files

    Public CaseFileinExcelSheet As String

    ''' <summary>
    ''' Clears the list before adding, so repeated calls do not duplicate entries. Only direct
    ''' subdirectories of DataBase\Folder are listed, not nested ones. The order is whatever
    ''' GetDirectories returns.
    ''' </summary>
    Private Sub ListSubFolders(ByVal Folder As String, ByVal lstbox As ListBox)
        Dim dd, sd As DirectoryInfo
        lstbox.Items.Clear()
        dd = New DirectoryInfo(My.Application.Info.DirectoryPath + "\DataBase\" + Folder)
        For Each sd In dd.GetDirectories()
            lstbox.Items.Add(sd.Name)
        Next

    End Sub


    Sub Set_CaseFileName(ByRef CF As String)

        CF = CF

    End Sub


    Sub Set_DBName(ByRef DBF)

        DBF = DBF

    End Sub


    Sub ShowFolderList() 'Shows the list of folders stored under the program's "DataBase" directory

        'NPP
        If My.Computer.FileSystem.DirectoryExists(My.Application.Info.DirectoryPath + "\DataBase\NPP") Then
            ' List index 0 belongs to NPP, and the following blocks use indexes 1, 2 and 3.
            ListSubFolders("NPP", frmMainPage.LstDBList(0))
        Else
            ' A folder created here is new and empty, and the list is not cleared on this call, so
            ' earlier entries stay until the next refresh.
            My.Computer.FileSystem.CreateDirectory(My.Application.Info.DirectoryPath + "\DataBase\NPP")
        End If

        'H2GP
        If My.Computer.FileSystem.DirectoryExists(My.Application.Info.DirectoryPath + "\DataBase\H2GP") Then
            ListSubFolders("H2GP", frmMainPage.LstDBList(1))
        Else
            My.Computer.FileSystem.CreateDirectory(My.Application.Info.DirectoryPath + "\DataBase\H2GP")
        End If

        'H2S
        If My.Computer.FileSystem.DirectoryExists(My.Application.Info.DirectoryPath + "\DataBase\H2S") Then
            ListSubFolders("H2S", frmMainPage.LstDBList(2))
        Else
            My.Computer.FileSystem.CreateDirectory(My.Application.Info.DirectoryPath + "\DataBase\H2S")
        End If

        'H2T
        If My.Computer.FileSystem.DirectoryExists(My.Application.Info.DirectoryPath + "\DataBase\H2T") Then
            ListSubFolders("H2T", frmMainPage.LstDBList(3))
        Else
            My.Computer.FileSystem.CreateDirectory(My.Application.Info.DirectoryPath + "\DataBase\H2T")
        End If

    End Sub

    Sub ShowFolderList_Old()

        Dim li As Short

        '-Under the NPP Tab control
        fs = CreateObject("Scripting.FileSystemObject")
        ' The counter is reset so the names are stored from index 1. With three subfolders, for
        ' example, they go to Folder_NPP(1) to Folder_NPP(3) and NFolders_NPP ends at 3.
        ' Folder_NPP needs at least that many slots.
        NFolders_NPP = 0

        If My.Computer.FileSystem.DirectoryExists(My.Application.Info.DirectoryPath + "\DataBase\NPP") Then
            f = fs.GetFolder(My.Application.Info.DirectoryPath + "\DataBase\NPP\")  'Folder path is defined here!
            fc = f.subFolders
            For Each f1 As Object In fc
                NFolders_NPP = NFolders_NPP + 1
                Folder_NPP(NFolders_NPP) = f1.Name
            Next
        Else
            ' The missing folder is created only while FolderExist is False. Either way the
            ' counter stays 0, so the list below ends up empty.
            If FolderExist = False Then
                My.Computer.FileSystem.CreateDirectory(My.Application.Info.DirectoryPath + "\DataBase\NPP")
            End If
        End If

        With frmMainPage

            If .LstDBList(0).Items.Count > 0 Then
                ' Removes items from the last index down to 0, so each RemoveAt uses an index that
                ' still exists.
                For li = .LstDBList(0).Items.Count - 1 To 0 Step -1
                    .LstDBList(0).Items.RemoveAt(li)
                Next
            End If

            ' Adds the stored names in index order from 1. When the count is 0 the loop does not
            ' run and the list stays empty.
            For li = 1 To NFolders_NPP
                .LstDBList(0).Items.Add(Folder_NPP(li))
            Next

        End With


        '-Under the H2GP Tab control
        NFolders_H2GP = 0
        ' Same steps for H2GP, which uses list index 1, the Folder_H2GP array and the
        ' NFolders_H2GP counter.
        If My.Computer.FileSystem.DirectoryExists(My.Application.Info.DirectoryPath + "\DataBase\H2GP") Then
            f = fs.GetFolder((My.Application.Info.DirectoryPath + "\DataBase\H2GP\"))
            fc = f.subFolders
            For Each f1 As Object In fc
                NFolders_H2GP = NFolders_H2GP + 1
                Folder_H2GP(NFolders_H2GP) = f1.Name
            Next
        Else
            If FolderExist = False Then
                My.Computer.FileSystem.CreateDirectory(My.Application.Info.DirectoryPath + "\DataBase\H2GP")
            End If
        End If

        With frmMainPage

            If .LstDBList(1).Items.Count > 0 Then
                For li = .LstDBList(1).Items.Count - 1 To 0 Step -1
                    .LstDBList(1).Items.RemoveAt(li)
                Next
            End If

            For li = 1 To NFolders_H2GP
                .LstDBList(1).Items.Add(Folder_H2GP(li))
            Next

        End With


        '-Under the H2S Tab control
        NFolders_H2S = 0
        ' Same steps for H2S, which uses list index 2 and the Folder_H2S array.
        If My.Computer.FileSystem.DirectoryExists(My.Application.Info.DirectoryPath + "\DataBase\H2S") Then
            f = fs.GetFolder((My.Application.Info.DirectoryPath + "\DataBase\H2S\"))
            fc = f.subFolders
            For Each f1 As Object In fc
                NFolders_H2S = NFolders_H2S + 1
                Folder_H2S(NFolders_H2S) = f1.Name
            Next
        Else
            If FolderExist = False Then
                My.Computer.FileSystem.CreateDirectory(My.Application.Info.DirectoryPath + "\DataBase\H2S")
            End If
        End If

        With frmMainPage

            If .LstDBList(2).Items.Count > 0 Then
                For li = .LstDBList(2).Items.Count - 1 To 0 Step -1
                    .LstDBList(2).Items.RemoveAt(li)
                Next
            End If

            For li = 1 To NFolders_H2S
                .LstDBList(2).Items.Add(Folder_H2S(li))
            Next

        End With


        '-Under the H2T Tab control
        NFolders_H2T = 0
        ' Same steps for H2T, which uses list index 3 and the Folder_H2T array.
        If My.Computer.FileSystem.DirectoryExists(My.Application.Info.DirectoryPath + "\DataBase\H2T") Then
            f = fs.GetFolder((My.Application.Info.DirectoryPath + "\DataBase\H2T\"))
            fc = f.subFolders
            For Each f1 As Object In fc
                NFolders_H2T = NFolders_H2T + 1
                Folder_H2T(NFolders_H2T) = f1.Name
            Next
        Else
            ' As in the blocks above, a missing H2T folder is created only when FolderExist is
            ' False, and list 3 is then cleared without new entries.
            If FolderExist = False Then
                My.Computer.FileSystem.CreateDirectory(My.Application.Info.DirectoryPath + "\DataBase\H2T")
            End If
        End If

        With frmMainPage

            If .LstDBList(3).Items.Count > 0 Then
                For li = .LstDBList(3).Items.Count - 1 To 0 Step -1
                    .LstDBList(3).Items.RemoveAt(li)
                Next
            End If

            For li = 1 To NFolders_H2T
                .LstDBList(3).Items.Add(Folder_H2T(li))
            Next

        End With
    End Sub


End Module
