' Namespaces the program's files import and that hold nothing yet. Each needs to exist.
Namespace View.WinForms.Control.CustomControls
End Namespace
Namespace WinForms.LocalDB
End Namespace
Namespace ScreenUtil
End Namespace
Namespace Enums
End Namespace
Namespace Constants
End Namespace
Namespace Extensions
End Namespace
Namespace Global.LanraNix.Common.OfficeProductConstants
End Namespace
