''' <summary>
''' Holds one maintenance job as plain auto-properties with no checks, so values such as an end
''' before the start are stored as given.
''' </summary>
Public Class Job_Class

 Public Property Maintenance_ID As Integer
 Public Property Maintenance_Type As String

 Public Property Job_Summary As String

 Public Property Job_Details As String

 Public Property Job_Cost As Double

 ''' <summary>
 ''' Unset DateTime properties read as DateTime.MinValue.
 ''' </summary>
 Public Property Job_Start As DateTime

 Public Property Job_End As DateTime

 Public Property Job_Executor As String

 Public Property Job_ExecutorPhone As String

 Public Property Job_Status As String

 Public Property Modulee As String
 Public Property Module_ID As Integer

 Public Property Last_Updated As DateTime

End Class
