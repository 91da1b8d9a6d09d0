''' <summary>
''' One security's rows on their way into a chart folder, grouped by symbol. mSecurities holds Sec
''' rows keyed 1, 2, 3 in the order they were read.
''' </summary>
Public Class Master
    Public mSym As String
    Public mName As String
    Public mSecurities As New Hashtable
End Class

''' <summary>
''' A Master of intraday rows, with the session start and end as HHmmss integers.
''' </summary>
Public Class MasterIntraday
    Inherits Master
    Public mSTime As Integer
    Public mETime As Integer
End Class

''' <summary>
''' One row: prices and volume, the date as a short date string and the time of day.
''' </summary>
Public Class Sec
    Public mOpen As Double
    Public mHigh As Double
    Public mLow As Double
    Public mClose As Double
    Public mVolume As Double
    Public mDate As String
    Public mTime As Date
End Class
