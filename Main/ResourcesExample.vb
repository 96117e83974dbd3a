Imports System.Resources
Imports System.Reflection
Imports System.Globalization
Imports System.Threading


Class ResourcesExample

  Public Shared Function GetResource(ByVal resourceName As String) As String

    ' This culture stays on the calling thread's UI culture after return.
    Dim _cultureInfo As New CultureInfo("en-US")

    ' First, you need to add the following sentence because the thread 
    ' running gets more priority than the static culture definition.
    Thread.CurrentThread.CurrentUICulture = _cultureInfo

    Dim rm As New ResourceManager("InterfaceEj.Resources", Assembly.GetExecutingAssembly())

    ' Gives Nothing when no resource has this key.
    Return rm.GetString(resourceName, _cultureInfo)

  End Function
End Class
