Imports Xunit.Abstractions
Imports Xunit.Sdk

' The tests run under the culture that 003's start sets: the main menu is made once, before any test, as the
' program makes it at its start, and its culture (ja-JP with the Japanese era calendar) is every thread's.
<Assembly: TestFramework("Tests.TestStart", "Tests")>

Public Class TestStart
    Inherits XunitTestFramework

    Public Sub New(sink As IMessageSink)
        MyBase.New(sink)
        Using menu As New Aldevo.frmMainMenu
        End Using
        Globalization.CultureInfo.DefaultThreadCurrentCulture = Globalization.CultureInfo.CurrentCulture
    End Sub
End Class
