using System;
using System.Collections;
using System.Reflection;
using libMATE;

namespace MateExample
{
    /// <summary>
    /// Listens for MATE messages with CMate and prints each one it parses.
    /// Usage: MateExample.exe [port]   (default 5160; stop with Enter)
    /// </summary>
    static class Program
    {
        static void Main(string[] args)
        {
            int port = args.Length > 0 ? int.Parse(args[0]) : 5160;
            CMate mate = new CMate();
            mate.Accepted += (sender, ss) =>
            {
                Console.WriteLine("connected: {0}", ss.remoteEndPoint);
                ss.DataArrival += (s, e) =>
                {
                    Console.WriteLine("{0} from {1}", e.MessageType, ss.remoteEndPoint);
                    if (e.Message != null) Print("  ", e.Message);
                };
            };
            mate.Start(port);
            Console.WriteLine("listening on port {0}; press Enter to stop", port);
            Console.ReadLine();
            mate.Stop();
        }

        static void Print(string indent, object obj)
        {
            foreach (FieldInfo f in obj.GetType().GetFields())
            {
                object v = f.GetValue(obj);
                if (v is byte[])
                {
                    Console.WriteLine("{0}{1}: {2} bytes", indent, f.Name, ((byte[])v).Length);
                }
                else if (v is IMateParser)
                {
                    Console.WriteLine("{0}{1}:", indent, f.Name);
                    Print(indent + "  ", v);
                }
                else if (v is IList)
                {
                    Console.WriteLine("{0}{1}: {2} items", indent, f.Name, ((IList)v).Count);
                    foreach (object item in (IList)v)
                    {
                        if (item is IMateParser) Print(indent + "  ", item);
                        else Console.WriteLine("{0}  {1}", indent, item);
                    }
                }
                else
                {
                    Console.WriteLine("{0}{1}: {2}", indent, f.Name, v);
                }
            }
        }
    }
}
