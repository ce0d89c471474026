''' <summary>
''' Groups seven string tag fields, Title through Timestamp, each Nothing until assigned.
''' </summary>
Public Structure _Tag
#Region "Variables"
    Public Title As String
    Public Author As String
    Public Album As String
    Public Genre As String
    Public Copyright As String
    Public Comments As String
    Public Timestamp As String
#End Region
End Structure
