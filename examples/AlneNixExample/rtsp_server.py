#!/usr/bin/env python3
"""A small RTSP camera on loopback for AlneNixExample's RTSP job:

    python3 rtsp_server.py 8554 /tmp/clip.h264

serves the H.264 Annex B file at rtsp://127.0.0.1:8554/live (no login), RTP interleaved on the
RTSP connection, 25 frames a second, looping, to one client at a time."""
import base64, re, socket, struct, sys, threading, time

port, data = int(sys.argv[1]), open(sys.argv[2], 'rb').read()
nals = [n.rstrip(b'\0') for n in re.split(b'\0\0\0\1|\0\0\1', data) if n]
sps = next(n for n in nals if n[0] & 0x1f == 7)
pps = next(n for n in nals if n[0] & 0x1f == 8)
frames = [n for n in nals if n[0] & 0x1f in (1, 5)]
url = 'rtsp://127.0.0.1:%d/live' % port


def play(conn, ch, lock, stop):
    seq = ts = 0
    while not stop.is_set():
        for nal in frames:
            # One RTP packet for a small NAL, else FU-A fragments of 1400 bytes.
            parts = [nal] if len(nal) <= 1400 else [
                bytes([nal[0] & 0xe0 | 28, (0x80 if i == 0 else 0x40 if i + 1400 >= len(nal) - 1 else 0) | nal[0] & 0x1f])
                + nal[1 + i:1 + i + 1400] for i in range(0, len(nal) - 1, 1400)]
            for k, p in enumerate(parts):
                rtp = struct.pack('!BBHII', 0x80, (0x80 if k == len(parts) - 1 else 0) | 96, seq & 0xffff, ts, 1) + p
                seq += 1
                try:
                    with lock:
                        conn.sendall(b'$' + bytes([ch]) + struct.pack('!H', len(rtp)) + rtp)
                except OSError:
                    return
            ts += 3600
            time.sleep(0.04)


def serve(conn):
    f, lock, stop, ch = conn.makefile('rb'), threading.Lock(), threading.Event(), 0
    while True:
        line = f.readline().decode()
        if not line:
            break
        method = line.split()[0]
        h = {}
        for l in iter(lambda: f.readline().decode().strip(), ''):
            h[l.split(':', 1)[0].lower()] = l.split(':', 1)[1].strip()
        extra = body = ''
        if method == 'DESCRIBE':
            body = ('v=0\r\no=- 1 1 IN IP4 127.0.0.1\r\ns=live\r\nt=0 0\r\nm=video 0 RTP/AVP 96\r\n'
                    'a=rtpmap:96 H264/90000\r\na=fmtp:96 packetization-mode=1;sprop-parameter-sets=%s,%s\r\n'
                    'a=control:trackID=1\r\n' % (base64.b64encode(sps).decode(), base64.b64encode(pps).decode()))
            extra = 'Content-Base: %s/\r\nContent-Type: application/sdp\r\nContent-Length: %d\r\n' % (url, len(body))
        elif method == 'SETUP':
            ch = int(re.search(r'interleaved=(\d+)', h['transport']).group(1))
            extra = 'Session: 1;timeout=60\r\nTransport: %s\r\n' % h['transport']
        with lock:
            conn.sendall(('RTSP/1.0 200 OK\r\nCSeq: %s\r\n%s\r\n%s' % (h.get('cseq', '0'), extra, body)).encode())
        print(method, flush=True)
        if method == 'PLAY':
            threading.Thread(target=play, args=(conn, ch, lock, stop), daemon=True).start()
        if method == 'TEARDOWN':
            break
    stop.set()
    conn.close()


server = socket.create_server(('127.0.0.1', port))
print('serving', url, flush=True)
while True:
    serve(server.accept()[0])
