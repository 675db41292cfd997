' Reports, through the ClosePicture event, that the user wants to leave this picture form. Closing
' the window, clicking any close button or clicking any picture all raise the same event. The
' button and picture handlers do not close or hide the form themselves; whatever handles
' ClosePicture decides what happens.
Option Strict Off
Option Explicit On

Public Class frmPictures
	
	''' <summary>
	''' Carries no arguments, so a handler cannot tell which trigger fired it.
	''' </summary>
	Event ClosePicture()

    Private Sub frmPictures_FormClosing(eventSender As Object, eventArgs As FormClosingEventArgs) Handles Me.FormClosing

        ' Also raised when the window is closed directly, so handlers can receive it while the
        ' form is already closing.
        RaiseEvent ClosePicture()

    End Sub

	' ----------------------------------------------------------------------------
	' verlässt Bildschirmmaske
	' ----------------------------------------------------------------------------
	Private Sub btnPicClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnPicClose24.Click, btnPicClose23.Click, btnPicClose22.Click, btnPicClose21.Click, btnPicClose20.Click, btnPicClose2.Click, btnPicClose19.Click, btnPicClose18.Click, btnPicClose17.Click, btnPicClose16.Click, btnPicClose15.Click, btnPicClose14.Click, btnPicClose13.Click, btnPicClose12.Click, btnPicClose11.Click, btnPicClose10.Click, btnPicClose9.Click, btnPicClose8.Click, btnPicClose7.Click, btnPicClose6.Click, btnPicClose5.Click, btnPicClose4.Click, btnPicClose3.Click, btnPicClose1.Click, btnPicClose0.Click
		
		' Every indexed close button shares this handler; which one was clicked is not used.
		RaiseEvent ClosePicture

	End Sub
	
	' ----------------------------------------------------------------------------
	' falls Klick auf Bild erfolgt ebenfalls Verlassen
	' ----------------------------------------------------------------------------
	Private Sub picPacking_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles picPacking24.Click, picPacking23.Click, picPacking22.Click, picPacking21.Click, picPacking20.Click, picPacking2.Click, picPacking19.Click, picPacking18.Click, picPacking17.Click, picPacking16.Click, picPacking15.Click, picPacking14.Click, picPacking13.Click, picPacking12.Click, picPacking11.Click, picPacking10.Click, picPacking9.Click, picPacking8.Click, picPacking7.Click, picPacking6.Click, picPacking5.Click, picPacking4.Click, picPacking3.Click, picPacking1.Click, picPacking0.Click
		
		RaiseEvent ClosePicture
		
	End Sub

End Class
