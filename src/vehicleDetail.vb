''' <summary>
''' Empty public class declaration; its body defines no fields, properties or methods.
''' </summary>
Public Class vehicleDetail

End Class
