''' <summary>
''' Lets the user pick one or more text files and rewrites each one in place, replacing common
''' accented lowercase letters with plain ones. Confirming the dialog fires FileOk, which lists the
''' chosen paths in the text box and enables the Effect button once a path is shown. Clicking Effect
''' then reads, converts and overwrites every file in the dialog's FileNames, so it always acts on
''' the latest confirmed selection.
''' </summary>
Public Class Form1

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click

        OpenFileDialog1.Multiselect = True
        OpenFileDialog1.Title = "Choisis une antiseche !"
        OpenFileDialog1.ShowDialog()

    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The text box only displays paths, and Effect stays off until files are chosen.
        TextBox1.Enabled = False
        Effect.Enabled = False
        OpenFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.Desktop
    End Sub
    Dim Valeur As String
    Dim Texte As String
    Public Sub Nouveaux()

        TextBox1.Clear()
        Dim Fichier As String
        For Each Fichier In OpenFileDialog1.FileNames
            TextBox1.Text &= Fichier & vbNewLine
        Next
        ' Enables Effect only when at least one path was listed.
        If TextBox1.Text <> "" Then
            Effect.Enabled = True
        End If
    End Sub

    Private Sub Effect_Click(sender As System.Object, e As System.EventArgs) Handles Effect.Click
        Dim Fichier As String
        Dim Echec As Boolean = False
        For Each Fichier In OpenFileDialog1.FileNames
            Try
                Try
                    ' The second argument makes invalid UTF-8 bytes throw, which routes the file
                    ' to the Windows-1252 read below.
                    Texte = My.Computer.FileSystem.ReadAllText(Fichier, New System.Text.UTF8Encoding(False, True))
                Catch ex As System.Text.DecoderFallbackException
                    ' A file that is not UTF-8 is ANSI (Windows-1252).
                    Texte = My.Computer.FileSystem.ReadAllText(Fichier, System.Text.Encoding.GetEncoding(1252))
                End Try
                Texte = Caracteriser(Texte)
                My.Computer.FileSystem.WriteAllText(Fichier, Texte, False)
            Catch ex As Exception
                MsgBox(ex.ToString())
                ' A failing file is reported and skipped, so the remaining files are still
                ' converted.
                Echec = True
            End Try
        Next
        ' The success message appears only if no file failed.
        If Not Echec Then MsgBox("Le fichier a correctement été modifié. Que la triche soit avec toi !")

    End Sub


    ''' <summary>
    ''' Only the listed lowercase letters change, so "déjà Été" becomes "deja Été". With no return
    ''' type declared, the result is returned as Object.
    ''' </summary>
    Function Caracteriser(ByVal Valeur As String)
        Valeur = Valeur.Replace("é", "e")
        Valeur = Valeur.Replace("è", "e")
        Valeur = Valeur.Replace("ê", "e")
        Valeur = Valeur.Replace("ë", "e")
        Valeur = Valeur.Replace("à", "a")
        Valeur = Valeur.Replace("â", "a")
        Valeur = Valeur.Replace("ä", "a")
        Valeur = Valeur.Replace("î", "i")
        Valeur = Valeur.Replace("ï", "i")
        Valeur = Valeur.Replace("ô", "o")
        Valeur = Valeur.Replace("ö", "o")
        Valeur = Valeur.Replace("ç", "c")
        Valeur = Valeur.Replace("ù", "u")
        Valeur = Valeur.Replace("ü", "u")
        Valeur = Valeur.Replace("ú", "u")
        Valeur = Valeur.Replace("û", "u")
        Return Valeur
    End Function

    Private Sub OpenFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk
        Nouveaux()
    End Sub

End Class
