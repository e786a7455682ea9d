using System.IO;
using System.Xml.Serialization;

namespace libTools
{
    /// <summary>
    /// Turns an object into bytes and back through its public fields and properties, so a
    /// Deserialize of a Serialize is a deep copy that needs no [Serializable] mark.
    /// </summary>
    public static class CSerializer
    {
        public static byte[] Serialize<T>(T obj)
        {
            using (MemoryStream ms = new MemoryStream())
            {
                new XmlSerializer(typeof(T)).Serialize(ms, obj);
                return ms.ToArray();
            }
        }

        public static T Deserialize<T>(byte[] data)
        {
            using (MemoryStream ms = new MemoryStream(data))
            {
                return (T)new XmlSerializer(typeof(T)).Deserialize(ms);
            }
        }
    }
}
