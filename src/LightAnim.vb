' Drives named opacity animations on a TranspControl by attaching one of several WinForms timer
' Tick handlers, chosen by animation name. The constructor sets the starting interval and step
' size, stores the target control and starts the timer at once. Each tick then moves
' AnimObj.Opacity by Speed in the direction held by TransUp. When a bound is reached, the handler
' flips direction, changes Speed or stretches the timer's interval to hold a level. The minimap
' handlers and Disp also act on FormSelectAnim.TranspControl2, and Disp ends an animation and
' restores full opacity.
Imports WindowsApplication1.TranspControl

Public Class LightAnim
    ''' <summary>
    ''' Created in the constructor only for recognized names. The Tick handlers reach it through
    ''' sender and often rewrite its Interval, so a long interval set at a turning point acts as a
    ''' pause before the next step.
    ''' </summary>
    Dim tmr As Timer
    Dim AnimObj As TranspControl.TranspControl
    ''' <summary>
    ''' Direction of the fade. It starts False, so handlers that use it first step opacity downward
    ''' from wherever the control stands.
    ''' </summary>
    Dim TransUp As Boolean
    ''' <summary>
    ''' Step added or subtracted each tick. Several handlers change it at turning points, so it is
    ''' part of the animation state rather than a constant.
    ''' </summary>
    Dim Speed As Integer
    ''' <summary>
    ''' Used only by the contacts blink, to count toggles within one burst.
    ''' </summary>
    Dim CountBlinks As Integer
    ''' <summary>
    ''' When True, the minimap enemy and friend handlers show TranspControl2 at the start of a tick
    ''' and hide it when the fade bottoms out.
    ''' </summary>
    Public EnableShowHide As Boolean

    ''' <summary>
    ''' Each recognized name gets its own handler, starting interval and step. "ui_pda_contacts"
    ''' leaves Speed at zero because its handler toggles instead of stepping.
    ''' </summary>
    Public Sub New(ByVal AnimName As String, ByVal Obj As TranspControl.TranspControl, Optional ByVal ShowHide As Boolean = True)
        EnableShowHide = ShowHide
        If AnimName = "asus_logo_01" Then
            tmr = New Timer With {.Interval = 2, .Enabled = False}
            ' Both logo variants have the same shape. The "SHOC" one ticks every 3 ms with a 2000
            ' ms hold; the other ticks every 5 ms with a 7000 ms hold.
            If FormMain.ProjectType = "SHOC" Then
                AddHandler tmr.Tick, AddressOf Timer_asus_logo_01
            Else
                AddHandler tmr.Tick, AddressOf Timer_asus_logo_01_CS
            End If
            Speed = 1
        ElseIf AnimName = "ui_btn_hint" Then
            tmr = New Timer With {.Interval = 16, .Enabled = False}
            AddHandler tmr.Tick, AddressOf Timer_ui_btn_hint
            Speed = 2
        ElseIf AnimName = "ui_too_slow_blinking" Then
            tmr = New Timer With {.Interval = 15, .Enabled = False}
            AddHandler tmr.Tick, AddressOf Timer_ui_too_slow_blinking
            Speed = 1
        ElseIf AnimName = "ui_slow_blinking" Then
            tmr = New Timer With {.Interval = 2, .Enabled = False}
            AddHandler tmr.Tick, AddressOf Timer_ui_slow_blinking
            Speed = 1
        ElseIf AnimName = "ui_pda_contacts" Then
            tmr = New Timer With {.Interval = 200, .Enabled = False}
            AddHandler tmr.Tick, AddressOf Timer_ui_pda_contacts
        ElseIf AnimName = "ui_mp_minimap_af_enemy" Then
            tmr = New Timer With {.Interval = 1, .Enabled = False}
            AddHandler tmr.Tick, AddressOf Timer_ui_mp_minimap_af_enemy
            ' TranspControl2 is recolored here and in the friend branch, but not for the neutral
            ' variant, whose handler never touches TranspControl2.
            FormSelectAnim.TranspControl2.GlassColor = Color.Red
            Speed = 3
        ElseIf AnimName = "ui_mp_minimap_af_friend" Then
            tmr = New Timer With {.Interval = 7, .Enabled = False}
            AddHandler tmr.Tick, AddressOf Timer_ui_mp_minimap_af_friend
            FormSelectAnim.TranspControl2.GlassColor = Color.LightGreen
            Speed = 3
        ElseIf AnimName = "ui_mp_minimap_af_neutral" Then
            tmr = New Timer With {.Interval = 1, .Enabled = False}
            AddHandler tmr.Tick, AddressOf Timer_ui_mp_minimap_af_neutral
            Speed = 3
        ElseIf AnimName = "tutor_rad_sign_clr" Then
            tmr = New Timer With {.Interval = 7, .Enabled = False}
            AddHandler tmr.Tick, AddressOf Timer_tutor_rad_sign_clr
            Speed = 1
        ElseIf AnimName = "outro_la" Then
            tmr = New Timer With {.Interval = 22, .Enabled = False}
            AddHandler tmr.Tick, AddressOf Timer_outro_la
            Speed = 1
        ElseIf AnimName = "intro_1" Then
            tmr = New Timer With {.Interval = 10, .Enabled = False}
            AddHandler tmr.Tick, AddressOf Timer_intro_1
            Speed = 1
        ElseIf AnimName = "mm_flicker_01" Then
            tmr = New Timer With {.Interval = 33, .Enabled = False}
            AddHandler tmr.Tick, AddressOf Timer_mm_flicker_01
            Speed = 1
        ElseIf AnimName = "mm_flicker_02" Then
            tmr = New Timer With {.Interval = 65, .Enabled = False}
            AddHandler tmr.Tick, AddressOf Timer_mm_flicker_02
            Speed = 1
        ElseIf AnimName = "ui_too_slow_blinking_1" Then
            tmr = New Timer With {.Interval = 12, .Enabled = False}
            AddHandler tmr.Tick, AddressOf Timer_ui_too_slow_blinking_1
            Speed = 1
        ElseIf AnimName = "buy_menu_info" Then
            tmr = New Timer With {.Interval = 1, .Enabled = False}
            AddHandler tmr.Tick, AddressOf Timer_buy_menu_info
            Speed = 2
        ElseIf AnimName = "ui_slow_blinking_alpha" Then
            tmr = New Timer With {.Interval = 1, .Enabled = False}
            AddHandler tmr.Tick, AddressOf Timer_ui_slow_blinking_alpha
            Speed = 2
        ElseIf AnimName = "monster_claws" Then
            tmr = New Timer With {.Interval = 1, .Enabled = False}
            AddHandler tmr.Tick, AddressOf Timer_monster_claws
            Speed = 4
        ElseIf AnimName = "ui_tesk_description" Then
            tmr = New Timer With {.Interval = 2500, .Enabled = False}
            AddHandler tmr.Tick, AddressOf Timer_ui_tesk_description
            Speed = 1
        End If

        ' AnimObj is assigned before Start so the first tick has a target.
        AnimObj = Obj
        tmr.Start()

    End Sub

    ''' <summary>
    ''' Leaves the control fully opaque and hides TranspControl2 whichever animation ran. It returns
    ''' early only when the constructor created no timer.
    ''' </summary>
    Public Sub Disp()
        If tmr Is Nothing Then Exit Sub
        AnimObj.Opacity = 100
        FormSelectAnim.TranspControl2.Hide()
        Me.tmr.Stop()
        Me.tmr.Dispose()
        TransUp = False
        Speed = 0
    End Sub

    Private Sub Timer_asus_logo_01(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Resetting the interval on every tick means the 2000 ms hold set below lasts for one
        ' pause only. The logo fades out by 1 per tick, then back in by 2; from 0 the even steps
        ' land exactly on 100 after 50 ticks, which the equality check needs.
        sender.Interval = 3
        AnimObj.Opacity = CInt(IIf(TransUp, AnimObj.Opacity + Speed, AnimObj.Opacity - Speed))
        If TransUp = True And AnimObj.Opacity = 100 Then
            TransUp = False
            sender.Interval = 2000
            Speed = 1
        End If
        If TransUp = False And AnimObj.Opacity = 0 Then
            TransUp = True
            Speed = 2
        End If
    End Sub
    Private Sub Timer_asus_logo_01_CS(ByVal sender As Object, ByVal e As System.EventArgs)
        sender.Interval = 5
        AnimObj.Opacity = CInt(IIf(TransUp, AnimObj.Opacity + Speed, AnimObj.Opacity - Speed))
        If TransUp = True And AnimObj.Opacity = 100 Then
            TransUp = False
            sender.Interval = 7000
            Speed = 1
        End If
        If TransUp = False And AnimObj.Opacity = 0 Then
            TransUp = True
            Speed = 2
        End If
    End Sub
    ''' <summary>
    ''' Sawtooth: climbs by 2 and wraps at exactly 100. From 98 it shows 100 for one tick, then the
    ''' next tick resets to 0 and adds 2, giving 2.
    ''' </summary>
    Private Sub Timer_ui_btn_hint(ByVal sender As Object, ByVal e As System.EventArgs)
        If AnimObj.Opacity = 100 Then
            AnimObj.Opacity = 0
        End If
        AnimObj.Opacity = AnimObj.Opacity + Speed
    End Sub
    ''' <summary>
    ''' Bounces between 100 and 45 in steps of 1. Both bounds are matched by equality, which works
    ''' because the step is 1.
    ''' </summary>
    Private Sub Timer_ui_too_slow_blinking(ByVal sender As Object, ByVal e As System.EventArgs)
        AnimObj.Opacity = CInt(IIf(TransUp, AnimObj.Opacity + Speed, AnimObj.Opacity - Speed))
        If TransUp = True And AnimObj.Opacity = 100 Then
            TransUp = False
        End If
        If TransUp = False And AnimObj.Opacity = 45 Then
            TransUp = True
        End If
    End Sub
    ''' <summary>
    ''' Falls by 2 and rises by 5; the lower test is &lt;= 20, so a level that skips past 20 still
    ''' turns. From 100 down it reaches 20 after 40 ticks, then climbs 25 ... 100 in 16 ticks.
    ''' </summary>
    Private Sub Timer_ui_slow_blinking_alpha(ByVal sender As Object, ByVal e As System.EventArgs)
        AnimObj.Opacity = CInt(IIf(TransUp, AnimObj.Opacity + Speed, AnimObj.Opacity - Speed))
        If TransUp = True And AnimObj.Opacity = 100 Then
            TransUp = False
            Speed = 2
        End If
        If TransUp = False And AnimObj.Opacity <= 20 Then
            TransUp = True
            Speed = 5
        End If
    End Sub
    ''' <summary>
    ''' Same pattern as the alpha blink, with steps of 4 down and 10 up: 100 to 20 takes 20 ticks
    ''' and 20 to 100 takes 8.
    ''' </summary>
    Private Sub Timer_monster_claws(ByVal sender As Object, ByVal e As System.EventArgs)
        AnimObj.Opacity = CInt(IIf(TransUp, AnimObj.Opacity + Speed, AnimObj.Opacity - Speed))
        If TransUp = True And AnimObj.Opacity = 100 Then
            TransUp = False
            Speed = 4
        End If
        If TransUp = False And AnimObj.Opacity <= 20 Then
            TransUp = True
            Speed = 10
        End If
    End Sub
    ''' <summary>
    ''' At 100 while heading down, opacity snaps to 0 and waits 1000 ms. It then climbs by 1 per 1
    ''' ms tick and, on reaching 100, holds for 2500 ms before snapping again. If the control starts
    ''' below 100, the Else branch first fades it down, since TransUp starts False.
    ''' </summary>
    Private Sub Timer_ui_tesk_description(ByVal sender As Object, ByVal e As System.EventArgs)
        sender.Interval = 1
        If TransUp = True And AnimObj.Opacity = 100 Then
            TransUp = False
            sender.Interval = 2500
        ElseIf TransUp = False And AnimObj.Opacity = 100 Then
            TransUp = True
            AnimObj.Opacity = 0
            sender.Interval = 1000
        Else
            AnimObj.Opacity = CInt(IIf(TransUp, AnimObj.Opacity + Speed, AnimObj.Opacity - Speed))
        End If
    End Sub
    ''' <summary>
    ''' Same 100-to-45 bounce as the too-slow blink, but on a 2 ms timer.
    ''' </summary>
    Private Sub Timer_ui_slow_blinking(ByVal sender As Object, ByVal e As System.EventArgs)
        AnimObj.Opacity = CInt(IIf(TransUp, AnimObj.Opacity + Speed, AnimObj.Opacity - Speed))
        If TransUp = True And AnimObj.Opacity = 100 Then
            TransUp = False
        End If
        If TransUp = False And AnimObj.Opacity = 45 Then
            TransUp = True
        End If
    End Sub
    Private Sub Timer_ui_pda_contacts(ByVal sender As Object, ByVal e As System.EventArgs)
        ' A 900 ms interval marks the gap after a burst, so the first tick after it restarts the
        ' count and returns to 200 ms. For example, ten 200 ms toggles are followed by a 900 ms
        ' gap, and the next tick counts as toggle 1 of a new burst.
        If sender.Interval = 900 Then
            CountBlinks = 0
            sender.Interval = 200
        End If
        CountBlinks = CountBlinks + 1
        ' Any level other than exactly 100 toggles to 100, so the first tick makes a partly
        ' transparent control fully opaque.
        Me.AnimObj.Opacity = CInt(IIf(Me.AnimObj.Opacity = 100, 0, 100))
        If CountBlinks = 10 Then sender.Interval = 900
    End Sub
    Private Sub Timer_ui_mp_minimap_af_enemy(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Shows TranspControl2 again after the hide at the bottom of the previous cycle.
        If EnableShowHide AndAlso FormSelectAnim.TranspControl2.Visible = False Then FormSelectAnim.TranspControl2.Visible = True
        sender.Interval = 1
        ' Steps of 3 land exactly on the bounds: 100 down to 1 takes 33 ticks, and 1 back to 100
        ' takes 33.
        AnimObj.Opacity = CInt(IIf(TransUp, AnimObj.Opacity + Speed, AnimObj.Opacity - Speed))
        FormSelectAnim.TranspControl2.Refresh()
        If TransUp = True And AnimObj.Opacity = 100 Then
            TransUp = False
        End If
        ' At the bottom it hides TranspControl2 and pauses 888 ms; the next tick resets the
        ' interval to 1.
        If TransUp = False And AnimObj.Opacity = 1 Then
            TransUp = True
            If EnableShowHide Then FormSelectAnim.TranspControl2.Hide()
            sender.Interval = 888
        End If
    End Sub
    Private Sub Timer_ui_mp_minimap_af_friend(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Unlike the enemy variant, the 777 ms pause comes at full opacity. The hide at the bottom
        ' is followed straight by the next 14 ms tick.
        If EnableShowHide AndAlso FormSelectAnim.TranspControl2.Visible = False Then FormSelectAnim.TranspControl2.Visible = True
        sender.Interval = 14
        AnimObj.Opacity = CInt(IIf(TransUp, AnimObj.Opacity + Speed, AnimObj.Opacity - Speed))
        FormSelectAnim.TranspControl2.Refresh()
        If TransUp = True And AnimObj.Opacity = 100 Then
            TransUp = False
            sender.Interval = 777
        End If
        If TransUp = False And AnimObj.Opacity = 1 Then
            TransUp = True
            If EnableShowHide Then FormSelectAnim.TranspControl2.Hide()
        End If
    End Sub
    ''' <summary>
    ''' Same timing as the friend variant, without touching TranspControl2.
    ''' </summary>
    Private Sub Timer_ui_mp_minimap_af_neutral(ByVal sender As Object, ByVal e As System.EventArgs)
        sender.Interval = 14
        AnimObj.Opacity = CInt(IIf(TransUp, AnimObj.Opacity + Speed, AnimObj.Opacity - Speed))
        If TransUp = True And AnimObj.Opacity = 100 Then
            TransUp = False
            sender.Interval = 777
        End If
        If TransUp = False And AnimObj.Opacity = 1 Then
            TransUp = True
        End If
    End Sub
    Private Sub Timer_tutor_rad_sign_clr(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Bounces between 60 and 33 in steps of 1 every 7 ms.
        AnimObj.Opacity = CInt(IIf(TransUp, AnimObj.Opacity + Speed, AnimObj.Opacity - Speed))
        If TransUp = True And AnimObj.Opacity = 60 Then
            TransUp = False
        End If
        If TransUp = False And AnimObj.Opacity = 33 Then
            TransUp = True
        End If
    End Sub
    ''' <summary>
    ''' Sawtooth by 1 every 22 ms: 99, 100, then the next tick resets to 0 and adds 1, so 0 itself
    ''' is never left showing.
    ''' </summary>
    Private Sub Timer_outro_la(ByVal sender As Object, ByVal e As System.EventArgs)
        If AnimObj.Opacity = 100 Then
            AnimObj.Opacity = 0
        End If
        AnimObj.Opacity = AnimObj.Opacity + Speed
    End Sub
    Private Sub Timer_intro_1(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The interval is reset each tick, so the 3000 ms hold lasts for one pause only.
        sender.Interval = 10
        ' Fades by 1 per tick. On reaching 1 it jumps to 100 and the subtraction below still runs,
        ' so 99 is held for 3000 ms before fading resumes.
        If AnimObj.Opacity = 1 Then
            AnimObj.Opacity = 100
            sender.Interval = 3000
        End If
        AnimObj.Opacity = AnimObj.Opacity - Speed
    End Sub
    Private Sub Timer_mm_flicker_01(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Rises by 1 to 70 and falls by 1 to 18, then speeds up to 3: 18, 15, 12, ..., 0 in six
        ' ticks. At 0 the step returns to 1 and the rise restarts.
        AnimObj.Opacity = CInt(IIf(TransUp, AnimObj.Opacity + Speed, AnimObj.Opacity - Speed))
        If TransUp = True And AnimObj.Opacity = 70 Then
            TransUp = False
        End If
        If TransUp = False And AnimObj.Opacity = 18 Then
            Speed = 3
        End If
        If TransUp = False And AnimObj.Opacity = 0 Then
            Speed = 1
            TransUp = True
        End If
    End Sub
    Private Sub Timer_mm_flicker_02(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Bounces between 60 and 15 by 1 every 65 ms.
        AnimObj.Opacity = CInt(IIf(TransUp, AnimObj.Opacity + Speed, AnimObj.Opacity - Speed))
        If TransUp = True And AnimObj.Opacity = 60 Then
            TransUp = False
        End If
        If TransUp = False And AnimObj.Opacity = 15 Then
            TransUp = True
        End If
    End Sub
    Private Sub Timer_ui_too_slow_blinking_1(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Bounces between 30 and 1 by 1 every 12 ms.
        AnimObj.Opacity = CInt(IIf(TransUp, AnimObj.Opacity + Speed, AnimObj.Opacity - Speed))
        If TransUp = True And AnimObj.Opacity = 30 Then
            TransUp = False
        End If
        If TransUp = False And AnimObj.Opacity = 1 Then
            TransUp = True
        End If
    End Sub
    Private Sub Timer_buy_menu_info(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Rises and falls by 2 on a 1 ms timer and holds 4000 ms at full opacity; the interval
        ' reset on the following tick ends the hold. Even steps from 0 reach 100 exactly.
        sender.Interval = 1
        AnimObj.Opacity = CInt(IIf(TransUp, AnimObj.Opacity + Speed, AnimObj.Opacity - Speed))
        If TransUp = True And AnimObj.Opacity = 100 Then
            TransUp = False
            sender.Interval = 4000
        End If
        If TransUp = False And AnimObj.Opacity = 0 Then
            TransUp = True
        End If
    End Sub
End Class
