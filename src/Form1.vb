' Rescales a pair of matching top and bottom .shp files to new board dimensions. Each text box's
' Validating handler accepts only a number strictly between 0 and 900, and on success moves focus
' along the chain current length, width, thickness, new length, width, thickness. The Z center box
' leads on to the open button, and any edit in it enables that button. Choosing a file whose name
' has an "_" stores its path in myFile and enables resizing. Resize then rewrites the chosen file
' and its partner through .tmp copies, swaps them in and exits.
Partial Public Class Form1
    ''' <summary>
    ''' Full path of the chosen file, set only in btnOpenFile_Click; btnResize_Click builds the
    ''' partner name and both temp names from it.
    ''' </summary>
    Private myFile As String

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    Private Sub btnResize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnResize.Click
        'Code to resize the Board
        Dim perLine As String
        ' Keeps everything up to and including the last "_", so "C:\m\board_top.shp" becomes
        ' "C:\m\board_" before the partner suffix is added.
        Dim fFileName As String = myFile.Substring(0, myFile.LastIndexOf("_") + 1)
        Dim hFileReader As IO.StreamReader
        Dim hFileReader2 As IO.StreamReader
        ' Scale factors are new size over current size, for example new length 300 and current
        ' length 200 give 1.5.
        Dim flen As Single = CSng(CDbl(tbNLen.Text) / CDbl(tbCLen.Text))
        Dim fwid As Single = CSng(CDbl(tbNWid.Text) / CDbl(tbCWid.Text))
        Dim fthic As Single = CSng(CDbl(tbNThic.Text) / CDbl(tbCThic.Text))
        ' The new origin is the centre of the new board, for example width 120 gives I-60 in the
        ' G51 line.
        Dim newOriginX As Single = CSng(CDbl(tbNWid.Text) / 2)
        Dim newOriginY As Single = CSng(CDbl(tbNLen.Text) / 2)
        Dim newOriginZ As Single = Single.Parse(tbZcenter.Text)
        Dim hFileWriter As IO.StreamWriter
        Dim hFileWriter2 As IO.StreamWriter


        ' InStr returns a position, so any match counts as True. A "_top.shp" file pairs with
        ' "bot.shp", and every other name pairs with "top.shp".
        If InStr(myFile, "_top.shp") Then
            fFileName = fFileName & "bot.shp"
        Else
            fFileName = fFileName & "top.shp"
        End If

        ' The partner file must exist beside the chosen one before any file is opened or written.
        hFileReader2 = New IO.StreamReader(fFileName)
        hFileReader = New IO.StreamReader(myFile)
        ' Output goes to .tmp files, so the originals stay untouched until both copies are fully
        ' written.
        hFileWriter = New IO.StreamWriter(myFile & ".tmp")
        hFileWriter2 = New IO.StreamWriter(fFileName & ".tmp")

        ' When ReadLine returns Nothing, the end of the file is reached and nothing more is written.
        Do
            perLine = hFileReader.ReadLine
            If perLine Is Nothing Then Exit Do
            'Code to reseize X, Y, Z coords at the point G51

            If InStr(perLine, "G51") Then Continue Do

            If InStr(perLine, "G92") Then
                hFileWriter.WriteLine(perLine)
                perLine = "G51 X" & Format(fwid, "####.###") & " Y" & _
                Format(flen, "####.###") & " Z" & Format(fthic, "####.###") & " I-" & _
                Format(newOriginX, "####.###") & " J-" & Format(newOriginY, "####.###") & _
                " K" & Format(newOriginZ, "####.###")
                hFileWriter.WriteLine(perLine)
            Else : hFileWriter.WriteLine(perLine)

            End If

        Loop Until perLine Is Nothing
        hFileWriter.Close()
        hFileReader.Close()

        ' The partner file gets the same filtering and the same G51 line, so both halves are
        ' scaled identically.
        Do
            perLine = hFileReader2.ReadLine
            If perLine Is Nothing Then Exit Do

            'Code to reseize X, Y, Z coords at the point G51
            If InStr(perLine, "G51") Then Continue Do

            If InStr(perLine, "G92") Then
                hFileWriter2.WriteLine(perLine)
                perLine = "G51 X" & Format(fwid, "####.###") & " Y" & _
                Format(flen, "####.###") & " Z" & Format(fthic, "####.###") & " I-" & _
                Format(newOriginX, "####.###") & " J-" & Format(newOriginY, "####.###") & _
                " K" & Format(newOriginZ, "####.###")
                hFileWriter2.WriteLine(perLine)
            Else : hFileWriter2.WriteLine(perLine)
            End If
        Loop Until perLine Is Nothing
        hFileWriter2.Close()
        hFileReader2.Close()

        'Comman section
        IO.File.Delete(myFile)
        ' The original is deleted first because Rename fails when the target name already exists.
        Rename(myFile & ".tmp", myFile)

        IO.File.Delete(fFileName)
        Rename(fFileName & ".tmp", fFileName)
        MsgBox("Your Files were resized", MsgBoxStyle.Exclamation, "Success")
        ' The program ends after one resize, so another pair needs a fresh start.
        Application.Exit()
    End Sub


    Private Sub btnOpenFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnOpenFile.Click
        'Code to browse file

        Dim dialog As New OpenFileDialog
        dialog.Filter = "shp Files (*.shp)|*.shp"
        dialog.ShowDialog()
        ' A cancelled dialog leaves the name empty, and a name without "_" has no top or bottom
        ' partner beside it.
        If InStr(IO.Path.GetFileName(dialog.FileName), "_") = 0 Then
            MsgBox("Please selcect a file", MsgBoxStyle.Exclamation, "Error")
            dialog.Dispose()
            Return
        Else
            myFile = dialog.FileName
            ' Only the part after the last backslash is shown.
            lblFilePath.Text = "Model Name: " & _
            dialog.FileName.Substring(dialog.FileName.LastIndexOf("\") + 1)
            btnResize.Enabled = True
            btnResize.Select()
        End If
        dialog.Dispose()


    End Sub

    Private Sub tbCLen_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
    Handles tbCLen.Validating
        'Code to validate Text box data
        Dim myValue As Single = -1

        Try
            ' Text that will not parse becomes -1, which the range test below rejects.
            myValue = Single.Parse(tbCLen.Text)
        Catch ex As Exception
            myValue = -1
        End Try
        ' The range is exclusive, so 0 and 900 both fail; setting e.Cancel keeps focus in the box
        ' until the value is fixed.
        If Not (myValue > 0 And myValue < 900) Then
            e.Cancel = True
        Else
            ' Moves on to the current width box, the next link in the entry chain.
            tbCWid.Select()
        End If

    End Sub


    Private Sub tbCWid_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
    Handles tbCWid.Validating
        'Code to validate Text box data
        Dim myValue As Single = -1

        Try
            myValue = Single.Parse(tbCWid.Text)
        Catch ex As Exception
            myValue = -1
        End Try
        If Not (myValue > 0 And myValue < 900) Then
            e.Cancel = True
        Else
            ' Moves on to the current thickness box.
            tbCThic.Select()
        End If
    End Sub

    Private Sub tbCThic_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
    Handles tbCThic.Validating
        'Code to validate Text box data
        Dim myValue As Single = -1

        Try
            myValue = Single.Parse(tbCThic.Text)
        Catch ex As Exception
            myValue = -1
        End Try
        If Not (myValue > 0 And myValue < 900) Then
            e.Cancel = True
        Else
            ' After the current dimensions, entry continues with the new length.
            tbNLen.Select()
        End If
    End Sub

    Private Sub tbNLen_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
    Handles tbNLen.Validating
        'Code to validate Text box data
        Dim myValue As Single = -1

        Try
            myValue = Single.Parse(tbNLen.Text)
        Catch ex As Exception
            myValue = -1
        End Try
        If Not (myValue > 0 And myValue < 900) Then
            e.Cancel = True
        Else
            tbNWid.Select()
        End If
    End Sub
    Private Sub tbNWid_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
    Handles tbNWid.Validating
        'Code to validate Text box data
        Dim myValue As Single = -1

        Try
            myValue = Single.Parse(tbNWid.Text)
        Catch ex As Exception
            myValue = -1
        End Try
        If Not (myValue > 0 And myValue < 900) Then
            e.Cancel = True
        Else
            tbNThic.Select()
        End If
    End Sub

    Private Sub tbNThic_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
    Handles tbNThic.Validating
        'Code to validate Text box data
        Dim myValue As Single = -1

        Try
            myValue = Single.Parse(tbNThic.Text)
        Catch ex As Exception
            myValue = -1
        End Try
        ' Unlike the other boxes, this one does not move focus on success.
        If Not (myValue > 0 And myValue < 900) Then
            e.Cancel = True
        End If
    End Sub

    Private Sub tbZcenter_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
    Handles tbZcenter.Validating
        'Code to validate Text box data
        Dim myValue As Single = -1

        Try
            myValue = Single.Parse(tbZcenter.Text)
        Catch ex As Exception
            myValue = -1
        End Try
        If Not (myValue > 0 And myValue < 900) Then
            e.Cancel = True
        Else
            ' The Z center is the last value entered, so focus goes to the open button.
            btnOpenFile.Select()
        End If
    End Sub

    Private Sub tbZcenter_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles tbZcenter.TextChanged
        ' Any edit, even one that later fails validation, enables the open button.
        btnOpenFile.Enabled = True
    End Sub

    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
    Handles MyBase.Closing
        ' A box that fails validation must not keep the window from closing.
        e.Cancel = False
    End Sub

    Private Sub tbNThic_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbNThic.TextChanged

    End Sub
End Class
