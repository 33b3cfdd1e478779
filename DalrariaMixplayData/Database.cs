/*
 * Builds an XML document holding a declaration, then a SCHEDULER root with version "1" and empty
 * MEDIAITEMS, PLAYLISTS and JINGLES sections, and exposes the version and those sections. The
 * properties look nodes up by name on each call, so they rely on the structure the constructor
 * builds: a missing root makes them throw, and a missing section makes its property return null.
 */
using System;
using System.Xml;
namespace Dalraria.Mixplay.Data
{
    public class Database : XmlDocument
    {
        private const string const_scheduler = "SCHEDULER"; //Root-Node
        private const string const_mediaitems = "MEDIAITEMS"; //All mediaitems
        private const string const_playlists = "PLAYLISTS"; //All playlists
        private const string const_jingles = "JINGLES"; //All jingles

        public Database() : base()
        {
            // The declaration is appended before the root element, since XML allows it only as the
            // first node.
            AppendChild(CreateXmlDeclaration("1.0", "utf-8", String.Empty));
            AppendChild(CreateElement(const_scheduler));
            // Append returns the attribute it added, so its value can be set in the same
            // statement.
            this[const_scheduler].Attributes.Append(CreateAttribute("version")).InnerText = "1";
            this[const_scheduler].AppendChild(CreateElement(const_mediaitems));
            this[const_scheduler].AppendChild(CreateElement(const_playlists));
            this[const_scheduler].AppendChild(CreateElement(const_jingles));
        }
        #region override
        /// <summary>
        /// Each override only calls the XmlDocument implementation.
        /// </summary>
        public override System.Xml.XmlNode CloneNode(bool deep)
        {
           return base.CloneNode(deep);
        }

        public override void WriteContentTo(XmlWriter w)
        {
            base.WriteContentTo(w);
        }

        public override void WriteTo(XmlWriter w)
        {
            base.WriteTo(w);
        }
        #endregion
        #region Member
        public string Version
        {
            get 
            {
                return this[const_scheduler].Attributes["version"].InnerText;
            }
            set
            {
                // Any string is stored unchecked.
                this[const_scheduler].Attributes["version"].InnerText = value;
            }
        }

        public XmlNode MediaitemsNode
        {
            get
            {
                return this[const_scheduler][const_mediaitems];
            }
        }

        public XmlNode PlaylistsNode
        {
            get
            {
                return this[const_scheduler][const_playlists];
            }
        }

        public XmlNode JinglesNode
        {
            get
            {
                return this[const_scheduler][const_jingles];
            }
        }

        #endregion
    }

}
