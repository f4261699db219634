Friend Module modCommonFunctions

#Region "  SUMCONTROLS  "
	'Sums the 18 hole controls that are passed in into the front nine, back nine and total labels.
	'If any entry is invalid, the returned control should be blank.
	Public Sub SumControls(ByVal objCtrl() As Control, ByVal lblFront As Label, ByVal lblBack As Label, ByVal lblTotal As Label)
		Dim blnInvOutSide As Boolean
		Dim blnInvInSide As Boolean
		Dim intTotal As Integer
		Dim intFront As Integer
		Dim intBack As Integer
		Dim intTemp As Integer
		Dim dTemp As Double
		Dim i As Integer

		' Needs at least 18 controls: 0-8 are the front nine, 9-17 the back. Blank entries are
		' skipped, not invalid, so a partly filled side still shows its sum.
		For i = 0 To 17
			'Test for invalid entries
			If objCtrl(i).Text IsNot Nothing AndAlso objCtrl(i).Text.Length > 0 Then
				' Without AllowDecimalPoint only whole numbers with an optional sign and
				' surrounding spaces parse, so "4.5" counts as invalid.
				If Double.TryParse(objCtrl(i).Text, Globalization.NumberStyles.AllowLeadingWhite Or Globalization.NumberStyles.AllowTrailingWhite Or Globalization.NumberStyles.AllowLeadingSign, Globalization.CultureInfo.CurrentCulture, dTemp) Then
					' Numbers beyond the Int32 range still parse as Double but make this
					' conversion throw OverflowException.
					intTemp = Convert.ToInt32(dTemp)
					intTotal += intTemp
					If i <= 8 Then
						intFront += intTemp
					Else
						intBack += intTemp
					End If
				Else
					If i <= 8 Then
						blnInvOutSide = True
					Else
						blnInvInSide = True
					End If
				End If
			End If
		Next i

		'Front Side total only calculates if all values are valid for the front side
		If intFront > 0 AndAlso blnInvOutSide = False Then
			lblFront.Text = intFront.ToString
		Else
			' Also reached when the sum is zero or negative, e.g. all entries 0.
			lblFront.Text = Nothing
		End If

		'Back side total only calculates if all entries for back side are valid
		If intBack > 0 AndAlso blnInvInSide = False Then
			lblBack.Text = intBack.ToString
		Else
			lblBack.Text = Nothing
		End If

		'Total must have all values valid to be filled in.
		If intTotal > 0 AndAlso blnInvOutSide = False AndAlso blnInvInSide = False Then
			lblTotal.Text = intTotal.ToString
		Else
			lblTotal.Text = Nothing
		End If
	End Sub

#End Region


End Module
