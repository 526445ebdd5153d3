''' <summary>
''' Trida pro "splash window"
''' </summary>
Partial Public Class SplashWindow

    'Konstruktory

    ''' <summary>
    ''' Kontruktor
    ''' </summary>
    Public Sub New()
        MyBase.New()
        'This call is needed for the Windows Form Designer.
        InitializeComponent()
    End Sub

    'Nestandartni oknu (tj. tady je zmeneno velikost na velikost BackgroundImage) a priradeni novem obrazku

    Private Sub SplashWindow_BackgroundImageChanged(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.BackgroundImageChanged
        Me.Width = Me.BackgroundImage.Width
        Me.Height = Me.BackgroundImage.Height
    End Sub

End Class
