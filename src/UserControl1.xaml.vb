' A greeting overlay that animates two labels with DoubleAnimations. StartWelcome shows the
' control and sets the text. It moves label1 up from Canvas.Top 100 to 1 while its font grows from
' 3 to 40 and it fades in, and it grows label2 from 3 to 60 while moving it to Left 15, Top 50.
' EndWelcome fades label1 out and sends label2 to a caller-given point at font 28, then hides the
' control. Each From value in EndWelcome equals an end value of StartWelcome, so StartWelcome must
' run first or the labels jump at the start.
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Media.Animation
Public Class UserControl1
    Sub New()
        ' This call is required by the designer.
        InitializeComponent()

    End Sub
    Public Sub StartWelcome(Text As String)
        ' EndWelcome hides the control when it ends, so each greeting shows it again.
        Me.Visibility = Visibility.Visible
        AccessText1.Text = Text
        label1.Opacity = 1
        Dim animaDoubledwStart As New DoubleAnimation()
        animaDoubledwStart.From = 100
        animaDoubledwStart.[To] = 1
        animaDoubledwStart.Duration = New Duration(TimeSpan.FromSeconds(1))
        Dim animaDoubledwStart_size As New DoubleAnimation()
        animaDoubledwStart_size.From = 3
        animaDoubledwStart_size.[To] = 40
        animaDoubledwStart_size.Duration = New Duration(TimeSpan.FromSeconds(1))


        ' Font size and Top run together over the same second, so label1 grows as it rises.
        label1.BeginAnimation(System.Windows.Controls.Control.FontSizeProperty, animaDoubledwStart_size)
        label1.BeginAnimation(Canvas.TopProperty, animaDoubledwStart)

        Dim animaDoubledwStart_trans As New DoubleAnimation()
        animaDoubledwStart_trans.From = 0.01
        animaDoubledwStart_trans.[To] = 1
        animaDoubledwStart_trans.Duration = New Duration(TimeSpan.FromSeconds(0.3))
        ' The fade takes 0.3 s, so label1 is fully opaque well before its 1 s move ends.
        label1.BeginAnimation(Canvas.OpacityProperty, animaDoubledwStart_trans)

        Dim animaDoubledwStartLbl As New DoubleAnimation()
        animaDoubledwStartLbl.From = 3
        animaDoubledwStartLbl.[To] = 60
        animaDoubledwStartLbl.Duration = New Duration(TimeSpan.FromSeconds(1))
        Dim animaDoubledSTOP_POZ_Y As New DoubleAnimation()
        animaDoubledSTOP_POZ_Y.From = 1
        animaDoubledSTOP_POZ_Y.[To] = 50
        animaDoubledSTOP_POZ_Y.Duration = New Duration(TimeSpan.FromSeconds(1))
        Dim animaDoubledStopLbl_2 As New DoubleAnimation()
        animaDoubledStopLbl_2.From = 10
        animaDoubledStopLbl_2.[To] = 15
        animaDoubledStopLbl_2.Duration = New Duration(TimeSpan.FromSeconds(1))
        label2.BeginAnimation(System.Windows.Controls.Control.FontSizeProperty, animaDoubledwStartLbl)
        label2.BeginAnimation(Canvas.TopProperty, animaDoubledSTOP_POZ_Y)
        label2.BeginAnimation(Canvas.LeftProperty, animaDoubledStopLbl_2)
    End Sub
    ''' <summary>
    ''' poz_x and Poz_y are where label2 should end up, with poz_x treated as its horizontal centre.
    ''' </summary>
    Public Sub EndWelcome(poz_x As Integer, Poz_y As Integer)
        Dim animaDoubledwStart As New DoubleAnimation()
        animaDoubledwStart.From = 1
        animaDoubledwStart.[To] = 100
        animaDoubledwStart.Duration = New Duration(TimeSpan.FromSeconds(1))
        Dim animaDoubledwStart_size As New DoubleAnimation()
        animaDoubledwStart_size.From = 40
        animaDoubledwStart_size.[To] = 3
        animaDoubledwStart_size.Duration = New Duration(TimeSpan.FromSeconds(1))
        Dim animaDoubledwStart_trans As New DoubleAnimation()
        animaDoubledwStart_trans.From = 1
        animaDoubledwStart_trans.[To] = 0.01
        animaDoubledwStart_trans.Duration = New Duration(TimeSpan.FromSeconds(0.3))
        label1.BeginAnimation(Canvas.OpacityProperty, animaDoubledwStart_trans)
        Dim animaDoubledwStartLbl As New DoubleAnimation()
        animaDoubledwStartLbl.From = 60
        animaDoubledwStartLbl.[To] = 28
        animaDoubledwStartLbl.Duration = New Duration(TimeSpan.FromSeconds(1))
        ' Only this font-size animation of label2 hides the control. It lasts 1 s, longer than the
        ' 0.3 s fade, so the control is hidden after label2 reaches its target.
        AddHandler animaDoubledwStartLbl.Completed, AddressOf dwEnd_Completed
        Dim animaDoubledSTOP_POZ_Y As New DoubleAnimation()
        animaDoubledSTOP_POZ_Y.From = 50
        animaDoubledSTOP_POZ_Y.[To] = Poz_y
        animaDoubledSTOP_POZ_Y.Duration = New Duration(TimeSpan.FromSeconds(1))
        Dim animaDoubledStopLbl_2 As New DoubleAnimation()
        animaDoubledStopLbl_2.From = 15
        ' Centres by subtracting half of AccessText1's Width, not label2's. For example, poz_x 400
        ' with a Width of 200 gives Left 300.
        animaDoubledStopLbl_2.[To] = poz_x - AccessText1.Width / 2
        animaDoubledStopLbl_2.Duration = New Duration(TimeSpan.FromSeconds(1))
        label2.BeginAnimation(System.Windows.Controls.Control.FontSizeProperty, animaDoubledwStartLbl)
        label2.BeginAnimation(Canvas.TopProperty, animaDoubledSTOP_POZ_Y)
        label2.BeginAnimation(Canvas.LeftProperty, animaDoubledStopLbl_2)
    End Sub

    Private Sub dwEnd_Completed(sender As Object, e As EventArgs)
        ' Hidden keeps the control's layout space, unlike Collapsed, so showing it again does not
        ' shift the layout.
        Me.Visibility = Visibility.Hidden
    End Sub
End Class
