#!/usr/bin/env python3
"""Writes .resx files with blank placeholder images and icons (and given strings).

Usage as a module: write_resx(path, strings={}, images=[], icons=[], raw="", imagestreams={})
  images: names of blank bitmaps, icons: names of blank icons,
  imagestreams: {name: count} image lists (xxx.ImageStream) with count blank 16x16 images.
Usage from the shell: blankres.py FILE.resx icon:NAME image:NAME text:KEY=VALUE imagestream:NAME=COUNT ...
"""
import base64, struct, sys, zlib
from xml.sax.saxutils import escape


def blank_png(w=16, h=16):
    raw = b"".join(b"\x00" + b"\x00\x00\x00\x00" * w for _ in range(h))

    def chunk(t, d):
        return struct.pack(">I", len(d)) + t + d + struct.pack(">I", zlib.crc32(t + d) & 0xFFFFFFFF)

    return (b"\x89PNG\r\n\x1a\n" + chunk(b"IHDR", struct.pack(">IIBBBBB", w, h, 8, 6, 0, 0, 0))
            + chunk(b"IDAT", zlib.compress(raw)) + chunk(b"IEND", b""))


def blank_ico(w=16, h=16):
    # classic DIB icon: Mono's System.Drawing does not read PNG-compressed icons
    dib = struct.pack("<IiiHHIIiiII", 40, w, h * 2, 1, 32, 0, 0, 0, 0, 0, 0) + b"\x00" * (4 * w * h) + b"\x00\x00\x00\x00" * h
    return struct.pack("<HHH", 0, 1, 1) + struct.pack("<BBBBHHII", w, h, 0, 0, 1, 32, len(dib), 22) + dib


def _bmp(w, h, bpp, pixels, palette=b""):
    off = 14 + 40 + len(palette)
    info = struct.pack("<IiiHHIIiiII", 40, w, h, 1, bpp, 0, 0, 0, 0, len(palette) // 4, 0)
    return b"BM" + struct.pack("<IHHI", off + len(pixels), 0, 0, off) + info + palette + pixels


def _nrbf_string(t):
    b, n, out = t.encode(), len(t.encode()), b""
    while n >= 0x80:
        out += bytes([n & 0x7F | 0x80])
        n >>= 7
    return out + bytes([n]) + b


def imagelist_streamer(count, cx=16, cy=16):
    """BinaryFormatter bytes of an ImageListStreamer holding count blank (transparent) images:
    member "Data" = "MSFt" + RLE (count, byte) pairs of ILHEAD + colour BMP (4 images a row) + 1bpp mask BMP,
    the layout Mono's ImageListStreamer(SerializationInfo, ...) reads (and the one Windows writes)."""
    cols, rows = 4, max(1, (count + 3) // 4)
    w, h = cols * cx, rows * cy
    color = _bmp(w, h, 24, b"\x00" * (((w * 3 + 3) & ~3) * h))
    mask = _bmp(w, h, 1, b"\xff" * (((w + 31) // 32 * 4) * h), b"\x00\x00\x00\x00\xff\xff\xff\x00")
    head = struct.pack("<HHHHHHHIH4h", 0x4C49, 0x101, count, count, cols, cx, cy, 0xFFFFFFFF, 0x19, -1, -1, -1, -1)
    plain, rle = head + color + mask, bytearray(b"MSFt")
    i = 0
    while i < len(plain):
        j = i
        while j < len(plain) and j - i < 255 and plain[j] == plain[i]:
            j += 1
        rle += bytes([j - i, plain[i]])
        i = j
    lib = "System.Windows.Forms, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089"
    return (b"\x00" + struct.pack("<iiii", 1, -1, 1, 0) + b"\x0c" + struct.pack("<i", 2) + _nrbf_string(lib)
            + b"\x05" + struct.pack("<i", 1) + _nrbf_string("System.Windows.Forms.ImageListStreamer") + struct.pack("<i", 1)
            + _nrbf_string("Data") + b"\x07\x02" + struct.pack("<i", 2) + b"\x09" + struct.pack("<i", 3)
            + b"\x0f" + struct.pack("<ii", 3, len(rle)) + b"\x02" + bytes(rle) + b"\x0b")


def imagestream_entry(name, count):
    # resx <data> entry of a BinaryFormatter-serialized ImageListStreamer with count blank images (Mono cannot serialize one itself)
    return ('  <data name="%s" mimetype="application/x-microsoft.net.object.binary.base64"><value>%s</value></data>\n'
            % (escape(name, {'"': "&quot;"}), base64.b64encode(imagelist_streamer(count)).decode()))


HEAD = """<?xml version="1.0" encoding="utf-8"?>
<root>
  <resheader name="resmimetype"><value>text/microsoft-resx</value></resheader>
  <resheader name="version"><value>2.0</value></resheader>
  <resheader name="reader"><value>System.Resources.ResXResourceReader, System.Windows.Forms, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089</value></resheader>
  <resheader name="writer"><value>System.Resources.ResXResourceWriter, System.Windows.Forms, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089</value></resheader>
"""
B64 = 'mimetype="application/x-microsoft.net.object.bytearray.base64"'


def entries(strings=(), images=(), icons=()):
    out = []
    for n in icons:
        out.append('  <data name="%s" type="System.Drawing.Icon, System.Drawing" %s><value>%s</value></data>\n'
                   % (escape(n, {'"': "&quot;"}), B64, base64.b64encode(blank_ico()).decode()))
    for n in images:
        out.append('  <data name="%s" type="System.Drawing.Bitmap, System.Drawing" %s><value>%s</value></data>\n'
                   % (escape(n, {'"': "&quot;"}), B64, base64.b64encode(blank_png()).decode()))
    for k, v in dict(strings).items():
        out.append('  <data name="%s" xml:space="preserve"><value>%s</value></data>\n' % (escape(k, {'"': "&quot;"}), escape(v)))
    return out


def write_resx(path, strings=(), images=(), icons=(), raw="", imagestreams=None):
    raw = "".join(imagestream_entry(n, c) for n, c in dict(imagestreams or {}).items()) + raw
    with open(path, "w", encoding="utf-8") as f:
        f.write(HEAD + "".join(entries(strings, images, icons)) + raw + "</root>\n")


if __name__ == "__main__":
    strings, images, icons, streams = {}, [], [], {}
    for a in sys.argv[2:]:
        kind, _, rest = a.partition(":")
        if kind == "icon":
            icons.append(rest)
        elif kind == "image":
            images.append(rest)
        elif kind == "text":
            k, _, v = rest.partition("=")
            strings[k] = v
        elif kind == "imagestream":
            k, _, v = rest.partition("=")
            streams[k] = int(v)
    write_resx(sys.argv[1], strings, images, icons, imagestreams=streams)
