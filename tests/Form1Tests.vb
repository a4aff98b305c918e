''' <summary>
''' Drives the real Form1 the way its user does: its modal windows (the open dialog, the message
''' boxes) are answered by a timer while the clicked button waits on them.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    Private ReadOnly Dossier As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    Private ReadOnly Programme As New Form1()
    Private ReadOnly Repondues As New List(Of Form)
    Private Repondre As Action(Of Form)
    Private Erreur As Exception

    Public Sub New()
        Programme.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Programme.Dispose()
        Directory.Delete(Dossier, True)
    End Sub

    Private Function Antiseche(nom As String, texte As String) As String
        Dim chemin As String = Path.Combine(Dossier, nom)
        File.WriteAllText(chemin, texte)
        Return chemin
    End Function

    ''' <summary>
    ''' Clicks the button; each modal window that it opens goes, newest first and once, to reponse.
    ''' Once reponse fails, the windows left are closed and its failure thrown, so no test hangs.
    ''' </summary>
    Private Sub Cliquer(bouton As Button, reponse As Action(Of Form))
        Repondre = reponse
        Repondues.Clear() ' Mono shows the same dialog window again at each click.
        Using minuteur As New Timer With {.Interval = 100}
            AddHandler minuteur.Tick, AddressOf Minuteur_Tick
            minuteur.Start()
            bouton.PerformClick()
        End Using
        If Erreur IsNot Nothing Then Throw Erreur
    End Sub

    Private Sub Minuteur_Tick(sender As Object, e As EventArgs)
        Dim fenetre As Form = Application.OpenForms(Application.OpenForms.Count - 1)
        If fenetre Is Programme OrElse Not fenetre.Visible Then Return
        If Erreur IsNot Nothing Then fenetre.Close() : Return
        If Repondues.Contains(fenetre) Then Return
        Repondues.Add(fenetre)
        ' Answered from the message loop, so the timer still ticks for a window that the answer opens.
        Programme.BeginInvoke(New Action(Of Form)(AddressOf Repondre_Une), fenetre)
    End Sub

    Private Sub Repondre_Une(fenetre As Form)
        Try
            Repondre(fenetre)
        Catch ex As Exception
            Erreur = ex
        End Try
    End Sub

    ''' <summary>Parcourir: types the quoted names in the dialog's "File name" box and confirms.</summary>
    Private Sub Choisir(ParamArray fichiers As String())
        Cliquer(Programme.Button2, Sub(dialogue)
                                       dialogue.Controls.OfType(Of ComboBox)().Single(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = String.Join(" ", fichiers.Select(Function(f) """" & f & """"))
                                       dialogue.AcceptButton.PerformClick()
                                   End Sub)
    End Sub

    ''' <summary>Modifier: closes each message box and returns their texts in order.</summary>
    Private Function Modifier() As List(Of String)
        Dim messages As New List(Of String)
        Cliquer(Programme.Effect, Sub(boite)
                                      messages.Add(CStr(boite.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(boite)))
                                      boite.Close()
                                  End Sub)
        Return messages
    End Function

    <Fact>
    Public Sub Start_ShowsThePictureWithListAndModifierDisabled()
        Assert.False(Programme.TextBox1.Enabled)
        Assert.False(Programme.Effect.Enabled)
        Assert.True(Programme.Button2.Enabled)
        Assert.NotNull(Programme.PictureBox1.Image)
        Assert.Equal(Environment.GetFolderPath(Environment.SpecialFolder.Desktop), Programme.OpenFileDialog1.InitialDirectory)
    End Sub

    <Fact>
    Public Sub Parcourir_ListsEachChosenFileAndEnablesModifier_CancelKeepsTheList()
        Dim a As String = Antiseche("a.txt", "")
        Dim b As String = Antiseche("b.txt", "")
        Choisir(a, b)
        Assert.Equal(a & vbNewLine & b & vbNewLine, Programme.TextBox1.Text)
        Assert.True(Programme.Effect.Enabled)

        Cliquer(Programme.Button2, Sub(dialogue) dialogue.CancelButton.PerformClick())
        Assert.Equal(a & vbNewLine & b & vbNewLine, Programme.TextBox1.Text)
    End Sub

    <Fact>
    Public Sub Modifier_RewritesEachFileWithPlainLowercaseLetters()
        Dim a As String = Antiseche("a.txt", "é è ê ë à â ä î ï ô ö ç ù ü ú û")
        Dim b As String = Antiseche("b.txt", "Élève")
        Dim ansi As String = Path.Combine(Dossier, "ansi.txt")
        File.WriteAllBytes(ansi, {&HE9, &H20, &HE7}) ' "é ç" in ANSI (Windows-1252)
        Choisir(a, b, ansi)
        Assert.Single(Modifier())
        Assert.Equal("e e e e a a a i i o o c u u u u", File.ReadAllText(a))
        Assert.Equal("Éleve", File.ReadAllText(b))
        Assert.Equal("e c", File.ReadAllText(ansi))
    End Sub

    <Fact>
    Public Sub Modifier_ReportsAFileThatFailsInPlaceOfSuccessAndStillRewritesTheOthers()
        Dim perdu As String = Antiseche("perdu.txt", "é")
        Dim b As String = Antiseche("b.txt", "é")
        Choisir(perdu, b)
        File.Delete(perdu)
        Dim messages As List(Of String) = Modifier()
        Assert.Contains(perdu, Assert.Single(messages))
        Assert.Equal("e", File.ReadAllText(b))
    End Sub

End Class
