''' <summary>
''' Layout and controls are defined in the designer partial class only; UpdateFirmware wires the
''' buttons and fills the combos.
''' </summary>
Public Class frmFirmwareUpdate

End Class
