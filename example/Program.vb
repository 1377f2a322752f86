''' <summary>
''' Example host. It does the menu program's part and no more: it sets the globals that the menu
''' program sets, from App.config (each key names a global), and shows the Stock Adjustments screen.
''' </summary>
Public Module Program
    Public Sub Main()
        LoadSettings()
        Application.Run(New ICUPDTADJ.ICUpdtADJ)
    End Sub

    Public Sub LoadSettings()
        For Each mKey As String In ConfigurationManager.AppSettings.Keys
            Dim mField = GetType(GlobalVariables).GetField(mKey)
            mField.SetValue(Nothing, Convert.ChangeType(ConfigurationManager.AppSettings(mKey), mField.FieldType))
        Next
        sComponentPath = IO.Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly().Location)
    End Sub
End Module
