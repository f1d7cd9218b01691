Namespace ___codefort
''' <summary>The callback Main hands to Invoke, so that work from its threads runs on the form's own thread.</summary>
Public Delegate Sub VoidCallback()
End Namespace
