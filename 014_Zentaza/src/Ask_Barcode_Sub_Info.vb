''' <summary>
''' The two text lines printed under a drawer's QR label (Pill_Rack fills them in before ShowDialog;
''' OK prints, Cancel drops the barcode).
''' </summary>
Public Class Ask_Barcode_Sub_Info
End Class
