Option Strict On
Option Explicit On

'This module provides functions for allowing dynamic resizing of
'Windows Forms.
Imports System.Drawing

Module Mod_Resize

    'NOTE: is bSkipMaxLen = True then a portrait aspect display
    'will result in 640 dots wide and will fill the pocketPC form
    '(landscape will not display fully, sides will be cut off)
    Public bPortrait As Boolean
    Public bSkipMaxLen As Boolean
    Public bInitialScale As Boolean
    'QVGA properties Pocket PC
    Public resWidthReference As Integer
    Public resHeightReference As Integer

    ''' <summary>
    ''' Maximum form size in inches, in both directions. For example, at 96 dpi this is 528 pixels.
    ''' </summary>
    Private Const maxLength As Double = 5.5

    '********************************#
    'ROUTINE: ScaleForm              #
    '#
    '(ByRef frm As Form)             #
    '#
    'PURPOSE: This routine scales the#
    '         form based on the      #
    '         current device screen  #
    '         resolution or zooms in #
    '         or out based on the    #
    '         determination in the   #
    '         code below. Additionally#
    '         sub procedures are     #
    '         scaled based on the    #
    '         Panel controls locaction#
    '         on the form.           #
    '         Note:  I use a panel for #
    '         a given set of controls#
    '         but you can select any #
    '         container control.     #
    '********************************#
    Public Sub ScaleForm(ByRef frm As System.Windows.Forms.Form)
        Dim gDeviceGraphics As Graphics = Nothing
        Try

            'Il contenuto dell'IF definiva se maximizzare la finestra o meno.
            'Siccome non serve; la parte, erroneamente presente in questo01, è stata tolta.
            'se utilizzato, utilizzare la variabile connessioneLan( falso, se palmare; vero, se simulatore).
            If Screen.PrimaryScreen.Bounds.Width <> Screen.PrimaryScreen.Bounds.Height Then Exit Sub

            bPortrait = True
            bSkipMaxLen = False
            bInitialScale = True
            'QVGA Pocket PC
            resWidthReference = 320
            resHeightReference = 360

            'Device Area resolution.
            Dim resWidth, resHeight As Integer
            ' Working area, not Bounds, so the task bar is excluded from the target size.
            resWidth = Screen.PrimaryScreen.WorkingArea.Width
            resHeight = Screen.PrimaryScreen.WorkingArea.Height

            ' On a square screen neither ratio branch changes anything, because width and height
            ' are equal.
            If (Screen.PrimaryScreen.Bounds.Width <= 1.5 * Screen.PrimaryScreen.Bounds.Height) And (Screen.PrimaryScreen.Bounds.Height <= 1.5 * Screen.PrimaryScreen.Bounds.Width) Then
                If Screen.PrimaryScreen.Bounds.Width > Screen.PrimaryScreen.Bounds.Height Then
                    resWidth = CInt(1.33 * resHeight)
                End If
            End If

            'Device Pixel per inch.
            gDeviceGraphics = frm.CreateGraphics

            'DpiX is the pixels per inch(Pocket PC 4.2 Emulator default=73/Device=96)
            Dim dpix As Double
            dpix = gDeviceGraphics.DpiX

            'provide a  max inch area for form and sub procedures, if the params were set.
            If bInitialScale = True Then
                'device area initial width.
                frm.Width = resWidth
            End If

            'ScaleX Width.
            If frm.Width <= maxLength * dpix Or bSkipMaxLen = True Then
                'Allargatura nuovo frm.
                For Each ctl As Control In frm.Controls
                    ctl.Width = CInt(ctl.Width * frm.Width / resWidthReference)
                    ctl.Left = CInt(ctl.Left * frm.Width / resWidthReference)
                    ' Only one level of Panel nesting is scaled. Controls inside other containers,
                    ' or inside nested panels, keep their size.
                    If TypeOf (ctl) Is Panel Then
                        For Each ctlinpanel As Control In ctl.Controls
                            ctlinpanel.Width = CInt(ctlinpanel.Width * frm.Width / resWidthReference)
                            ctlinpanel.Left = CInt(ctlinpanel.Left * frm.Width / resWidthReference)
                        Next
                    End If
                Next

            Else
                For Each ctl As Control In frm.Controls
                    ' Used when the form is wider than maxLength inches. Controls are shrunk so
                    ' the layout fits within maxLength * dpix.
                    ctl.Width = CInt(ctl.Width * resWidth * (maxLength * dpix) / (resWidthReference * frm.Width))
                    ctl.Left = CInt(ctl.Left * resWidth * (maxLength * dpix) / (resWidthReference * frm.Width))
                    If TypeOf (ctl) Is Panel Then
                        For Each ctlinpanel As Control In ctl.Controls
                            ctlinpanel.Width = CInt(ctlinpanel.Width * resWidth * (maxLength * dpix) / (resWidthReference * frm.Width))
                            ctlinpanel.Left = CInt(ctlinpanel.Left * resWidth * (maxLength * dpix) / (resWidthReference * frm.Width))
                        Next
                    End If

                Next
            End If

            ' The reference becomes the width just applied. It is set back to 320 at the start of
            ' every call.
            resWidthReference = frm.Width

            'Rideterminazione resheight se lo presupone.
            If (Screen.PrimaryScreen.Bounds.Width <= 1.5 * Screen.PrimaryScreen.Bounds.Height) And (Screen.PrimaryScreen.Bounds.Height <= 1.5 * Screen.PrimaryScreen.Bounds.Width) Then
                If Screen.PrimaryScreen.Bounds.Height > Screen.PrimaryScreen.Bounds.Width Then
                    resHeight = CInt(1.33 * resWidth)
                End If
            End If

            'DpiY is the pixels per inch(Pocket PC 4.2 Emulator default=73/Device=96)
            Dim dpiy As Double
            dpiy = gDeviceGraphics.DpiY

            'provide a  max inch area for form and sub procedures, if the params were set.
            If bInitialScale = True Then
                'device area initial height.
                frm.Height = CInt((frm.Height * resHeight) / resHeightReference)
            End If

            'ScaleY Height.
            If frm.Height <= maxLength * dpiy Or bSkipMaxLen = True Then
                For Each ctl As Control In frm.Controls
                    ctl.Height = CInt(ctl.Height * frm.Height / resHeightReference)
                    ctl.Top = CInt(ctl.Top * frm.Height / resHeightReference)
                    If TypeOf (ctl) Is Panel Then
                        For Each ctlinpanel As Control In ctl.Controls
                            ctlinpanel.Height = CInt(ctlinpanel.Height * frm.Height / resHeightReference)
                            ctlinpanel.Top = CInt(ctlinpanel.Top * frm.Height / resHeightReference)
                        Next
                    End If
                Next
            Else
                For Each ctl As Control In frm.Controls
                    ctl.Height = CInt(ctl.Height * resHeight * (maxLength * dpiy) / (resHeightReference * frm.Height))
                    ctl.Top = CInt(ctl.Top * resHeight * (maxLength * dpiy) / (resHeightReference * frm.Height))
                    If TypeOf (ctl) Is Panel Then
                        For Each ctlinpanel As Control In ctl.Controls
                            ctlinpanel.Height = CInt(ctlinpanel.Height * resHeight * (maxLength * dpiy) / (resHeightReference * frm.Height))
                            ctlinpanel.Top = CInt(ctlinpanel.Top * resHeight * (maxLength * dpiy) / (resHeightReference * frm.Height))
                        Next
                    End If
                Next

                ' This simplifies to maxLength * dpiy, for example 528 at 96 dpi.
                frm.Height = CInt(frm.Height * (maxLength * dpiy) / frm.Height)


            End If

            resHeightReference = frm.Height

            If bInitialScale Then
                ' Both flags are set again at the top of every call, so this reset only matters to
                ' code that reads them between calls.
                bInitialScale = False
                If bSkipMaxLen Then
                    bSkipMaxLen = False
                End If
            End If

        Catch ex As Exception
            ' Controls already resized before the error keep their new size.
            MsgBox("ScaleForm: " & ex.ToString)


        Finally
            If gDeviceGraphics IsNot Nothing Then gDeviceGraphics.Dispose()
        End Try

    End Sub

End Module
