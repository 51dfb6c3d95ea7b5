Imports System.Configuration
Imports Business.Ledger.MOffice
Imports Business.Ledger.MOffice.TO

''' <summary>
''' Opens the examination outcome print screen for the office the setting LoginOfficeNo names,
''' and ends when the screen hands back to the menu.
''' </summary>
Module Program

    Private Class MenuObserver
        Implements IUIObserver

        Public Sub NotifyMenu() Implements IUIObserver.NotifyMenu
            Application.ExitThread()
        End Sub

    End Class

    Sub Main()
        Application.EnableVisualStyles()
        OfficeLedger.GetInstance().SetLoginOffice(New Office(ConfigurationManager.AppSettings("LoginOfficeNo")))
        Dim screen As New ExaminationOutcomePrintControl()
        screen.Show(New MenuObserver())
        Application.Run()
    End Sub

End Module
