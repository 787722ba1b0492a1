' Turns PictureBox1 into an image button whose background color follows the mouse. The three
' stored colors take turns: p1 shows at rest and after the pointer leaves, p2 while hovering and
' after release, and p3 while pressed. The picture box's MouseEnter, MouseLeave and Click are
' passed on as the control's own events. Handler errors are logged through
' MainModule.Fun_SaveTrackLog and not rethrown.
Imports System.ComponentModel
Imports System.Drawing

Public Class PushButtonControl

    '定义无焦点内部背景颜色
    Private p1 As Color

    '定义有焦点内部背景颜色
    Private p2 As Color

    '定义按下时背景颜色
    Private p3 As Color

    '定义按钮显示图片
    <Browsable(True)> _
    <DefaultValue(""), CategoryAttribute("ButtImg"), DescriptionAttribute("按钮图片")> _
    Property SetButtImg() As Bitmap
        Get
            ' The image is kept only by PictureBox1, so getting and setting both pass straight
            ' through to it.
            Return Me.PictureBox1.Image
        End Get
        Set(ByVal value As Bitmap)
            Me.PictureBox1.Image = value
        End Set

    End Property

    '定义无焦点内部背景颜色
    <Browsable(True)> _
    <DefaultValue("Transparent"), CategoryAttribute("p1"), DescriptionAttribute("无焦点背景色")> _
    Property PColor1() As Color
        Get
            Return p1
        End Get
        Set(ByVal value As Color)
            p1 = value
            ' Only the resting color is applied at once. The p2 and p3 setters just store their
            ' value, which shows the next time a mouse event fires.
            Me.PictureBox1.BackColor = p1
        End Set
    End Property

    '定义有焦点内部背景颜色
    <Browsable(True)> _
    <DefaultValue(""), CategoryAttribute("p2"), DescriptionAttribute("有焦点背景色")> _
    Property PColor2() As Color

        Get
            Return p2
        End Get
        Set(ByVal value As Color)
            p2 = value
        End Set


    End Property

    '定义按下时背景颜色
    <Browsable(True)> _
    <DefaultValue(""), CategoryAttribute("p3"), DescriptionAttribute("按下时背景色")> _
    Property PColor3() As Color

        Get
            Return p3
        End Get
        Set(ByVal value As Color)
            p3 = value
        End Set

    End Property

    '鼠标按下时的背景
    Private Sub PictureBox1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        Try
            Me.PictureBox1.BackColor = p3
        Catch ex As Exception
            MainModule.Fun_SaveTrackLog("PictureBox1_MouseDown", ex.Message)
        End Try
    End Sub

    '鼠标进入控件时，背景颜色
    Private Sub PictureBox1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseEnter
        Try
            Me.PictureBox1.BackColor = p2
            ' Raising the control's own MouseEnter lets forms that handle it react to hover over
            ' the inner picture box.
            MyBase.OnMouseEnter(e)
        Catch ex As Exception
            MainModule.Fun_SaveTrackLog("PictureBox1_MouseEnter", ex.Message)
        End Try
    End Sub

    '鼠标离开时，背景颜色
    Private Sub PictureBox1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseLeave
        Try
            Me.PictureBox1.BackColor = p1
            MyBase.OnMouseLeave(e)
        Catch ex As Exception
            MainModule.Fun_SaveTrackLog("PictureBox1_MouseLeave", ex.Message)
        End Try
    End Sub


    '鼠标抬起时，背景颜色
    Private Sub PictureBox1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp
        Try
            ' Release returns to the hover color rather than p1, since the pointer is normally
            ' still inside. MouseLeave later restores p1.
            Me.PictureBox1.BackColor = p2
        Catch ex As Exception
            MainModule.Fun_SaveTrackLog("PictureBox1_MouseUp", ex.Message)
        End Try
    End Sub

    '鼠标点击事件
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Clicks land on PictureBox1, so they are re-raised as the control's own Click.
        MyBase.OnClick(e)
    End Sub

End Class
