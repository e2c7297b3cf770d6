''' <summary>
''' The driver FrmEX8017 creates for model EX8017. The form calls only SearchSingleCmd, ReadData
''' and DealData on it, and treats EX8017 and EX8018 as one family: the same tabs, the same reply
''' handling, and an EX8018 search reply already decodes any "EX8-0xx" model. It sends and decodes
''' EX8018's frames as they are; only the alarm list and the inputs the form shows differ, and
''' those the form sets itself.
''' </summary>
Public Class EX8017
    Inherits EX8018
End Class
