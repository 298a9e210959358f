''' <summary>
''' Checks that the shared window, after its timers have run for 1.5 seconds, has its title, shows
''' each group, special and panel control, keeps the first and fifth slot labels inside QC_Panel,
''' and is 224 pixels high inside.
''' </summary>
<Collection("Window")>
Public Class StartTests
    <Fact>
    Public Sub Window_Opens_At_The_Selection_Screen()
        Dim Form = Window.Main()
        Window.Pump(1500)
        Assert.Equal("Unit Converter v2.5", Form.Text)
        For Each Name In {"CG_Area", "CG_Length", "CG_Mass", "CG_Temperature", "CG_Volume", "SPC_Cooking", "SPC_BMI", "QC_Panel", "Pelronor_BTN"}
            Assert.True(Window.Find(Form, Name).Visible, Name)
        Next
        For Each Slot In {"QC_Slot01", "QC_Slot05"}
            Assert.Same(Window.Find(Form, "QC_Panel"), Window.Find(Form, Slot).Parent)
        Next
        Assert.Equal(224, Form.ClientSize.Height)
    End Sub
End Class
