# Feeds MATE messages to MateExample: each file is sent as a 32-byte header (sync 1172, XML size,
# binary size 0, little-endian) followed by its XML. Usage: python3 send.py PORT FILE...
import socket, struct, sys

s = socket.create_connection(("127.0.0.1", int(sys.argv[1])))
for name in sys.argv[2:]:
    xml = open(name, "rb").read()
    s.sendall(struct.pack("<iii20x", 1172, len(xml), 0) + xml)
s.close()
