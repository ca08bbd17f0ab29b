Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private g As DateTime
    Private h As DateTime
    Private i As DateTime
    Private j As DateTime
    Private k As DateTime
    Private l As DateTime
    Private m
    Private o As DateTime
    Private ae As DateTime
    Private af As DateTime
    Private ag As DateTime
    Private ah As DateTime
    Private ai As DateTime
    Private aj As DateTime
    Private ListenAT As DateTime
    Private ListenFinish As DateTime
    Private Day_Saved As DateTime

End Class
