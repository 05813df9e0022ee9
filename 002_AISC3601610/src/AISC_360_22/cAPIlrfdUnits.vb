' Declares the public class cAPIlrfdUnits in namespace AISC_360_22, with no members or behavior.
Namespace AISC_360_22
Public Class cAPIlrfdUnits
End Class
End Namespace
