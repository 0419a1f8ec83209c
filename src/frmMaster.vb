' Compacts a chosen Access database through the DAO engine and puts the compacted copy in place of
' the original. The browse button fills the file name box. The run button reads that box and the
' password box, compacts into a fixed temporary file, and keeps the original beside it as a .bak
' file.
Imports DAO = Microsoft.Office.Interop.Access.Dao

Public Class frmMaster
    ''' <summary>
    ''' Used only when the password box is empty and compacting without a password throws.
    ''' </summary>
    Public Const DefaultPassword As String = "<DEFAULT_DB_PASSWORD>"

    Private Sub bParcourir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bParcourir.Click
        Dim odFile As New OpenFileDialog
        odFile.Filter = "Access Database (*.mdb; *.accdb)|*.mdb;*.accdb|All (*.*)|*.*"
        If odFile.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            tFileName.Text = odFile.FileName
        End If
    End Sub

    Private Sub bFermer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bFermer.Click
        End
    End Sub

    Private Sub bRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bRun.Click
        Try
            ' Declared As Object, so CompactDatabase is late-bound and its middle optional
            ' arguments can be left blank.
            Dim DBE As Object = New DAO.DBEngine
            Dim strTargetFile As String = tFileName.Text
            Dim strTempFile As String = My.Computer.FileSystem.SpecialDirectories.Temp & "\~tmp.tmp"
            Dim strBak As String = strTargetFile & ".bak"

            'Remove TempFile if not already done
            If My.Computer.FileSystem.FileExists(strTempFile) Then My.Computer.FileSystem.DeleteFile(strTempFile)
            Statut.Text = "Traitement en cours, veuillez patienter..."
            ' Lets the status label repaint before the blocking compact call.
            System.Windows.Forms.Application.DoEvents()
            'Compact
            If tPassword.Text = "" Then
                ' With an empty box, no password is tried first, then the default password; a
                ' second failure reaches the outer Catch.
                Try
                    'Password is default and empty
                    DBE.CompactDatabase(strTargetFile, strTempFile)
                Catch ex As Exception
                    'Password is the default one
                    DBE.CompactDatabase(strTargetFile, strTempFile, , , ";PWD=" & DefaultPassword & ";")
                End Try
            Else
                'Use provided password
                DBE.CompactDatabase(strTargetFile, strTempFile, , , ";PWD=" & tPassword.Text & ";")
            End If
            ' Success is judged only by whether the temporary file now exists.
            If My.Computer.FileSystem.FileExists(strTempFile) Then
                Statut.Text = "Traitement terminé."
                System.Windows.Forms.Application.DoEvents()
                ' Any older backup is deleted before the original is renamed to .bak, and only
                ' then does the temporary file take the original's name.
                If My.Computer.FileSystem.FileExists(strBak) Then My.Computer.FileSystem.DeleteFile(strBak)
                My.Computer.FileSystem.MoveFile(strTargetFile, strBak)
                My.Computer.FileSystem.MoveFile(strTempFile, strTargetFile)
                MsgBox("Done.", MsgBoxStyle.Information)
            Else
                Statut.Text = "Traitement échoué."
                MsgBox("Failed.", MsgBoxStyle.Exclamation)
            End If
        Catch ex As Exception
            ' A temporary file left by a failed run is deleted at the start of the next run.
            Statut.Text = ""
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

End Class
