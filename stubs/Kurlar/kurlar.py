#!/usr/bin/env python3
# Stands in for the central bank's daily exchange-rate files that the rates screen (DOVIZFIY,
# Button1) reads: GET <address>yyyyMM/ddMMyyyy.xml answers that day's rates in the bank's XML form
# (Tarih_Date with one Currency element per currency), taken from kurlar.txt next to this file
# (or the file given). A day with no rates answers 404, as the bank does on a holiday.
# Usage: python3 kurlar.py [port (8086)] [rates file]; the address is then http://127.0.0.1:8086/kurlar/
import os, re, sys
from http.server import BaseHTTPRequestHandler, HTTPServer
from xml.sax.saxutils import escape

PORT = int(sys.argv[1]) if len(sys.argv) > 1 else 8086
DOSYA = sys.argv[2] if len(sys.argv) > 2 else os.path.join(os.path.dirname(os.path.abspath(__file__)), "kurlar.txt")
ALANLAR = ["ForexBuying", "ForexSelling", "BanknoteBuying", "BanknoteSelling"]


def kurlar(gun):
    # kurlar.txt: one line per currency: day (ddMMyyyy, or * for every day), code, unit, name, and
    # the four rates; lines of the day asked come before those of every day.
    gunun, her = {}, {}
    with open(DOSYA, encoding="utf-8") as f:
        for satir in f:
            p = satir.split("#")[0].split()
            if len(p) < 8 or p[0] not in (gun, "*"):
                continue
            (gunun if p[0] == gun else her).setdefault(p[1], (p[2], " ".join(p[3:-4]), p[-4:]))
    return {**her, **gunun}


class Yanit(BaseHTTPRequestHandler):
    def do_GET(self):
        m = re.search(r"/(\d{6})/(\d{2})(\d{2})(\d{4})\.xml$", self.path)
        k = kurlar(m.group(2) + m.group(3) + m.group(4)) if m and m.group(1) == m.group(4) + m.group(3) else {}
        if not k:
            self.send_error(404)
            return
        tarih = "%s.%s.%s" % (m.group(2), m.group(3), m.group(4))
        x = ['<?xml version="1.0" encoding="UTF-8"?>',
             '<Tarih_Date Tarih="%s" Date="%s/%s/%s" Bulten_No="1">' % (tarih, m.group(3), m.group(2), m.group(4))]
        for i, (kod, (birim, isim, oran)) in enumerate(sorted(k.items())):
            x.append('<Currency CrossOrder="%d" Kod="%s" CurrencyCode="%s"><Unit>%s</Unit><Isim>%s</Isim><CurrencyName>%s</CurrencyName>'
                     % (i, kod, kod, birim, escape(isim), escape(isim)) + "".join("<%s>%s</%s>" % (a, v, a) for a, v in zip(ALANLAR, oran)) + "</Currency>")
        x.append("</Tarih_Date>")
        govde = "\n".join(x).encode("utf-8")
        self.send_response(200)
        self.send_header("Content-Type", "application/xml; charset=utf-8")
        self.send_header("Content-Length", str(len(govde)))
        self.end_headers()
        self.wfile.write(govde)


HTTPServer(("127.0.0.1", PORT), Yanit).serve_forever()
