''' <summary>
''' Lets the user choose a seat while moving a table: each button writes a fixed number into the
''' shared SitzPlatz and then closes the form, so the choice stays in SitzPlatz after the form is
''' gone. On load, the title shows the source and target tables taken from GlobalQuelltisch and
''' GlobalZieltisch.
''' </summary>
Public Class frm_ZielSitzPlatz

    ''' <summary>
    ''' This is the one button that does not store its own number: btn_TischTeil11 writes -1, not
    ''' 11, which keeps it apart from the seat values 0 to 10.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles btn_TischTeil11.Click
        SitzPlatz = -1
        Me.Close()
    End Sub

    ''' <summary>
    ''' Buttons 0 to 10 store their own number, so btn_TischTeil4 gives 4. SitzPlatz is set before
    ''' Close so the value is already in place when the form shuts.
    ''' </summary>
    Private Sub btn_TischTeil0_Click(sender As Object, e As EventArgs) Handles btn_TischTeil0.Click
        SitzPlatz = 0
        Me.Close()
    End Sub

    Private Sub btn_TischTeil1_Click(sender As Object, e As EventArgs) Handles btn_TischTeil1.Click
        SitzPlatz = 1
        Me.Close()
    End Sub

    Private Sub btn_TischTeil2_Click(sender As Object, e As EventArgs) Handles btn_TischTeil2.Click
        SitzPlatz = 2
        Me.Close()
    End Sub

    Private Sub btn_TischTeil3_Click(sender As Object, e As EventArgs) Handles btn_TischTeil3.Click
        SitzPlatz = 3
        Me.Close()
    End Sub

    Private Sub btn_TischTeil4_Click(sender As Object, e As EventArgs) Handles btn_TischTeil4.Click
        SitzPlatz = 4
        Me.Close()
    End Sub

    Private Sub btn_TischTeil5_Click(sender As Object, e As EventArgs) Handles btn_TischTeil5.Click
        SitzPlatz = 5
        Me.Close()
    End Sub

    Private Sub btn_TischTeil6_Click(sender As Object, e As EventArgs) Handles btn_TischTeil6.Click
        SitzPlatz = 6
        Me.Close()
    End Sub

    Private Sub btn_TischTeil7_Click(sender As Object, e As EventArgs) Handles btn_TischTeil7.Click
        SitzPlatz = 7
        Me.Close()
    End Sub

    Private Sub btn_TischTeil8_Click(sender As Object, e As EventArgs) Handles btn_TischTeil8.Click
        SitzPlatz = 8
        Me.Close()
    End Sub

    Private Sub btn_TischTeil9_Click(sender As Object, e As EventArgs) Handles btn_TischTeil9.Click
        SitzPlatz = 9
        Me.Close()
    End Sub

    Private Sub btn_TischTeil10_Click(sender As Object, e As EventArgs) Handles btn_TischTeil10.Click
        SitzPlatz = 10
        Me.Close()
    End Sub

    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles Panel1.Paint

    End Sub

    Private Sub frm_ZielSitzPlatz_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The title is rebuilt from the two globals on each load, so 3 and 7 show "Tisch Umsetzen:
        ' 3 > 7". Both globals need their values before the form opens.
        lbl_Titel.Text = "Tisch Umsetzen: " & GlobalQuelltisch.ToString & " > " & GlobalZieltisch.ToString
    End Sub
End Class
