' Builds an XML schedule from every page of the given WeekScheduler and writes it to a file. Each
' page's songs become Media elements under MediaItems, and its playlist rows become Playlist
' elements under PlaylistItems. Export chooses the output by file extension: .xml saves the
' document as is, .xls runs it through an XSL stylesheet and writes the text result, and any other
' extension writes nothing. The scheduler passed to the constructor is read only when Export runs,
' so the file reflects its state at that moment.
Imports Dalraria.Mixplay.Controls
Imports System.Xml
Imports System.Xml.Xsl
Imports System.XML.XPath
Imports System.IO

Public Class Convertor
    Private m_Scheduler As WeekScheduler
    Public Sub New(ByVal scheduler As WeekScheduler)
        Me.m_Scheduler = scheduler
    End Sub
    'Construct the schedule XML document that will be exported
    Private Function Convert() As XmlNode
        Dim i As Integer
        Dim Page As SchedulerPage
        Dim ScheduleXml As XmlDocument = New XmlDocument
        ' Both container elements must exist before the loops, because the loops look up
        ' MediaItems and PlaylistItems by name to append each entry.
        ScheduleXml.LoadXml("<Schedule><MediaItems /><PlaylistItems /></Schedule>")
        Dim ParentNode As XmlNode
        Dim item As XmlNode
        Dim song As SongItem
        Dim lv As ListView
        Dim pitem As PlaylistItem
        For i = 0 To Me.m_Scheduler.SchedulerPages.Count - 1
            Page = Me.m_Scheduler.SchedulerPages.Item(i)
            For Each song In Page.Songs.Items
                item = ScheduleXml.CreateElement("Media")
                ' Songs take their day from their own Day property, while playlists below take it
                ' from the page.
                item.Attributes.Append(ScheduleXml.CreateAttribute("day")).Value = song.Day
                ' ParentNode is the Media element just appended. Name, Path, Duration, Volume and
                ' BeginTime are added to it in that order.
                ParentNode = ScheduleXml("Schedule").Item("MediaItems").AppendChild(item)
                item = ScheduleXml.CreateElement("Name")
                item.InnerText = song.Text
                ParentNode.AppendChild(item)
                item = ScheduleXml.CreateElement("Path")
                item.InnerText = song.Media.sourceURL
                ParentNode.AppendChild(item)

                item = ScheduleXml.CreateElement("Duration")
                item.InnerText = song.Media.durationString
                ParentNode.AppendChild(item)

                item = ScheduleXml.CreateElement("Volume")
                item.InnerText = song.Volume
                ParentNode.AppendChild(item)

                item = ScheduleXml.CreateElement("BeginTime")
                ' ToLongTimeString follows the current culture, so the time text depends on the
                ' machine's regional settings.
                item.InnerText = song.BeginTime.ToLongTimeString()
                ParentNode.AppendChild(item)

            Next
            ' This is the same page as Page, reached again through index i.
            lv = Me.m_Scheduler.SchedulerPages.Item(i).Playlists
            For Each pitem In lv.Items
                item = ScheduleXml.CreateElement("Playlist")
                item.Attributes.Append(ScheduleXml.CreateAttribute("day")).Value = Page.Day
                ParentNode = ScheduleXml("Schedule").Item("PlaylistItems").AppendChild(item)
                item = ScheduleXml.CreateElement("Name")
                item.InnerText = pitem.Playlist.name
                ParentNode.AppendChild(item)
                item = ScheduleXml.CreateElement("Title")
                item.InnerText = pitem.Text
                ParentNode.AppendChild(item)
                item = ScheduleXml.CreateElement("Path")
                item.InnerText = pitem.SourceURL
                ParentNode.AppendChild(item)

                item = ScheduleXml.CreateElement("Volume")
                item.InnerText = pitem.Settings.volume
                ParentNode.AppendChild(item)
                item = ScheduleXml.CreateElement("AutoRewind")
                ' Each mode flag is written as the text form of the value getMode returns.
                item.InnerText = pitem.Settings.getMode("autoRewind")
                ParentNode.AppendChild(item)
                item = ScheduleXml.CreateElement("Shuffle")
                item.InnerText = pitem.Settings.getMode("shuffle")
                ParentNode.AppendChild(item)

                item = ScheduleXml.CreateElement("Loop")
                item.InnerText = pitem.Settings.getMode("loop")
                ParentNode.AppendChild(item)

                item = ScheduleXml.CreateElement("BeginTime")
                item.InnerText = pitem.BeginTime.ToLongTimeString()
                ParentNode.AppendChild(item)

                item = ScheduleXml.CreateElement("FadeoutTime")
                item.InnerText = pitem.FadeoutTime.ToLongTimeString()
                ParentNode.AppendChild(item)

                item = ScheduleXml.CreateElement("Duration")
                ' Duration comes from the row's third list-view column, because SubItems is
                ' zero-based.
                item.InnerText = pitem.SubItems(2).Text
                ParentNode.AppendChild(item)

            Next
        Next
        ' Returns the whole document as an XmlNode, so Export can read its OuterXml.
        Return ScheduleXml
    End Function
    Public Sub Export(ByVal FileName As String)
        Dim extension As String
        Dim XmlDocument As New XmlDocument
        ' Convert's output has no XML declaration, so one is added by reparsing the text, giving
        ' "<?xml ...?><Schedule>...". This call sits outside the Try, so errors raised while
        ' building the schedule reach the caller instead of a dialog.
        XmlDocument.LoadXml("<?xml version='1.0' encoding='utf-8' ?>" & Me.Convert.OuterXml)
        Dim XslTransform As New XslTransform
        Dim origXmlDocument As XPathNavigator = XmlDocument.CreateNavigator()
        Try
            ' GetExtension includes the dot, and lowering the case makes "Week.XLS" match ".xls".
            extension = System.IO.Path.GetExtension(FileName).ToLower

            If extension = ".xml" Then
                XmlDocument.Save(FileName)
                Exit Sub
            End If
            If extension = ".xls" Then
                ' The stylesheet is loaded from the executable's folder, not from the target
                ' file's folder.
                XslTransform.Load(Application.StartupPath & "\excel.xsl")
                Dim XsltWriter As New System.IO.StringWriter
                ' The transform writes into memory first, and the result is then written to the
                ' file in one call.
                XslTransform.Transform(origXmlDocument, Nothing, XsltWriter, Nothing)

                Dim writer As StreamWriter
                ' File.CreateText overwrites any existing file with the same name.
                writer = File.CreateText(FileName)
                writer.Write(XsltWriter.ToString)
                writer.Close()
                Exit Sub
            End If
        Catch ex As FileNotFoundException
            ' Let the user know what went wrong.
            MessageDialog.Show("Программа не смогла произвести экспорт." & ControlChars.CrLf & ControlChars.CrLf _
                & ex.Message, "Ошибка экспорта")
        Catch ex As Exception
            ' Any other failure, for example a denied write, shows only the exception message.
            MessageBox.Show(ex.Message, "Ошибка", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
