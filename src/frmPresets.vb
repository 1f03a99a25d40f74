' Lists saved equalizer presets by name and applies the chosen one. Each preset is a
' comma-separated string: a name, a reverb value, then ten band values. Loading a preset pushes
' these to the frmEQ sliders, the saved settings and the playback engine, then redraws the graph.
Imports DAGraphix

Public Class frmPresets
		
	Private Sub frmPresets_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		On Error Resume Next
		
		lstPresets.Items.Clear()
		
		' List positions match settings positions one to one, which cmdLoad_Click relies on when
		' it uses SelectedIndex.
		For i As Integer = 0 To My.Settings.EQPresets.Count-1
			Dim strPresets As String = My.Settings.EQPresets.Item(i)
			Dim thesplits() As String = strPresets.Split(New Char() {","c})
			lstPresets.Items.Add(thesplits(0))
		Next i
		
	End Sub
	
	Private Sub cmdLoad_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLoad.Click
		On Error Resume Next
		
		If lstPresets.SelectedIndex < 0 Then Exit Sub
		
		Dim presets As String = My.Settings.EQPresets.Item(lstPresets.SelectedIndex)
		Dim thesplits() As String = presets.Split(New Char() {","c})
		
		With frmEQ
			
			Dim tmpInt as Integer
			
			' Fields 1 to 11 map in order to reverb and the 80 Hz to 16 kHz bands.
			tmpInt = CInt(thesplits(1))
			.TbReverb.SetValue(tmpInt)
			My.Settings.EQReverb = tmpInt
			
			tmpInt = CInt(thesplits(2))
			.Tb80.SetValue(tmpInt)
			My.Settings.EqualizerBand80Hz = tmpInt
			
			tmpInt = CInt(thesplits(3))
			.Tb170.SetValue(tmpInt)
			My.Settings.EqualizerBand170Hz = tmpInt
			
			tmpInt = CInt(thesplits(4))
			.Tb310.SetValue(tmpInt)
			My.Settings.EqualizerBand310Hz = tmpInt
			
			tmpInt = CInt(thesplits(5))
			.Tb600.SetValue(tmpInt)
			My.Settings.EqualizerBand600Hz = tmpInt
			
			tmpInt = CInt(thesplits(6))
			.Tb1K.SetValue(tmpInt)
			My.Settings.EqualizerBand1kHz = tmpInt
			
			tmpInt = CInt(thesplits(7))
			.Tb3K.SetValue(tmpInt)
			My.Settings.EqualizerBand3kHz = tmpInt
			
			tmpInt = CInt(thesplits(8))
			.Tb6K.SetValue(tmpInt)
			My.Settings.EqualizerBand6kHz = tmpInt
			
			tmpInt = CInt(thesplits(9))
			.Tb12K.SetValue(tmpInt)
			My.Settings.EqualizerBand12kHz = tmpInt
			
			tmpInt = CInt(thesplits(10))
			.Tb14K.SetValue(tmpInt)
			My.Settings.EqualizerBand14kHz = tmpInt
			
			tmpInt = CInt(thesplits(11))
			.Tb16K.SetValue(tmpInt)
			My.Settings.EqualizerBand16kHz = tmpInt
			
			My.Settings.Save()
			
		End With
		
		With frmPlayer.cBassMod
			' Reverb
			.SetEQBand(-1,CInt((CInt(thesplits(1)) - 20).ToString.Replace("-","")))
			' Fields 2 to 11 feed bands 0 to 9, shifted down by 12, so 12 gives 0 and 20 gives 8.
			For i As Integer = 1 To 10
				.SetEQBand(i-1, CInt(thesplits(i+1))-12)
			Next
			Graphix.DrawEQGraph(frmEQ.PBGraph, .GetEQBands(), Color.FromArgb(CInt(SkinManager.ColorValues(15)), CInt(SkinManager.ColorValues(16)), CInt(SkinManager.ColorValues(17))))
		End With
		
	End Sub
	
	Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
		On Error Resume Next
		Me.Close()
	End Sub
	
End Class
