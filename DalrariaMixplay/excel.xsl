<?xml version="1.0" encoding="utf-8"?>
<!-- The schedule as one table that Excel and LibreOffice open from a .xls file: a row for each
     media item and each playlist. -->
<xsl:stylesheet version="1.0" xmlns:xsl="http://www.w3.org/1999/XSL/Transform">
  <xsl:output method="html" encoding="utf-8" />
  <xsl:template match="/Schedule">
    <html>
      <head>
        <meta http-equiv="Content-Type" content="text/html; charset=utf-8" />
      </head>
      <body>
        <table border="1">
          <tr>
            <th>День</th>
            <th>Название</th>
            <th>Заголовок</th>
            <th>Путь</th>
            <th>Длительность</th>
            <th>Громкость</th>
            <th>Время начала</th>
            <th>Время затухания</th>
            <th>Автоперемотка</th>
            <th>Перемешивание</th>
            <th>Повтор</th>
          </tr>
          <xsl:for-each select="MediaItems/Media | PlaylistItems/Playlist">
            <tr>
              <td>
                <xsl:choose>
                  <xsl:when test="@day = 0">воскресенье</xsl:when>
                  <xsl:when test="@day = 1">понедельник</xsl:when>
                  <xsl:when test="@day = 2">вторник</xsl:when>
                  <xsl:when test="@day = 3">среда</xsl:when>
                  <xsl:when test="@day = 4">четверг</xsl:when>
                  <xsl:when test="@day = 5">пятница</xsl:when>
                  <xsl:otherwise>суббота</xsl:otherwise>
                </xsl:choose>
              </td>
              <td><xsl:value-of select="Name" /></td>
              <td><xsl:value-of select="Title" /></td>
              <td><xsl:value-of select="Path" /></td>
              <td><xsl:value-of select="Duration" /></td>
              <td><xsl:value-of select="Volume" /></td>
              <td><xsl:value-of select="BeginTime" /></td>
              <td><xsl:value-of select="FadeoutTime" /></td>
              <td><xsl:value-of select="AutoRewind" /></td>
              <td><xsl:value-of select="Shuffle" /></td>
              <td><xsl:value-of select="Loop" /></td>
            </tr>
          </xsl:for-each>
        </table>
      </body>
    </html>
  </xsl:template>
</xsl:stylesheet>
