''' <summary>
''' Holds plugin and author details in public fields with preset defaults, and its ToString property
''' joins a subset of them into a labelled, multi-line text summary.
''' </summary>
Public Class About

    Public Author_Name As String = "示例作者"
    Public Author_Homepage As String = "http://author.example"
    Public Author_Email As String = "author@mail.example"
    Public Author_Message As String = ""

    '基本信息
    Public Application_Name As String = "我的插件"
    Public Application_Version As String = "1.0"
    Public Application_Homepage As String = "http://author.example"
    ''' <summary>
    ''' Defaults to the moment the instance is created unless a caller assigns it.
    ''' </summary>
    Public Application_Update As Date = Date.Now
    Public Application_Message As String = ""

    ''' <summary>
    ''' Emits six label-value lines joined by vbNewLine; the email and both message fields are never
    ''' included.
    ''' </summary>
    Public ReadOnly Property ToString() As String
        Get
            Dim SB As New System.Text.StringBuilder
            With SB
                .AppendFormat("插件:{0}", Application_Name)
                .Append(vbNewLine)
                .AppendFormat("版本:{0}", Application_Version)
                .Append(vbNewLine)
                .AppendFormat("网址:{0}", Application_Homepage)
                .Append(vbNewLine)

                .AppendFormat("作者:{0}", Author_Name)
                .Append(vbNewLine)
                .AppendFormat("主页:{0}", Author_Homepage)
                .Append(vbNewLine)

                ' Shows only the date, as year-month-day with hyphens, and adds no trailing
                ' newline.
                .AppendFormat("最后更新:{0}", Application_Update.ToString("yyyy-MM-dd"))

            End With
            Return SB.ToString
        End Get
    End Property

End Class
