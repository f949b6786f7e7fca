#!/usr/bin/python3
# Stand-in for the procurement site zakupki.gov.ru (plain HTTP on port 80), as far as
# TenderManClient fetches it itself (the pages it opens in the browser are not served):
#   /epz/order/quicksearch/search_eis.html?searchString=S    quick search (Get_NID, getAdditionalInfo)
#   /epz/order/extendedsearch/results.html?searchString=S    search (FMain "Поиск на zakupki.gov.ru")
#       S all digits -> one 223-FZ purchase with that registry number, its noticeId is "9" + S;
#       other words  -> three purchases with registry numbers derived from the words (crc32).
#   /223/purchase/public/notification/print-form/show.html?noticeId=N
#       print form: the notice XML, HTML-escaped, of the purchase whose registry number is N
#       without its first digit; its documents point at the download address below.
#   /223/purchase/public/download/download.html?id=X         attachment download (223-FZ)
#   /44fz/filestore/public/1.0/download/priz/file.html?uid=X  attachment download (44-FZ)
#       a small text file made from X: Content-Type application/download, Content-Length,
#       Content-Disposition: attachment; filename="doc223_X.txt" (doc44_X.txt).
# Each request is appended as one line "METHOD target status" to $TENDERMAN_SITE_LOG
# (default /tmp/tenderman-site.log). Usage: zakupki.py [port] (default 80, on 127.0.0.1).
import html, os, re, sys, zlib
from datetime import datetime, timedelta
from http.server import BaseHTTPRequestHandler, ThreadingHTTPServer
from urllib.parse import urlsplit, parse_qs

LOG = os.environ.get("TENDERMAN_SITE_LOG") or "/tmp/tenderman-site.log"
SITE = "http://zakupki.gov.ru"


def results_page(search):
    s = search.strip()
    if s.isdigit():
        rns = [s]
    elif s:
        c = zlib.crc32(s.encode("utf-8"))
        rns = ["3%010d" % ((c + i * 7919) % 10**10) for i in range(3)]
    else:
        rns = []
    rows = "".join(
        '<div class="registerBox"><a href="/223/purchase/public/purchase/info/common-info.html?noticeId=9%s">'
        "№ %s</a></div>\n" % (rn, rn) for rn in rns)
    return "<html><body><h1>Результаты поиска: %s</h1>\n%s<p>Найдено: %d</p></body></html>" % (
        html.escape(s), rows or "<p>Ничего не найдено</p>\n", len(rns))


def notice_xml(rn):
    n = int(rn) if rn.isdigit() else zlib.crc32(rn.encode())
    now = datetime.now().replace(microsecond=0)
    pub, close = (now - timedelta(days=3)).isoformat(), (now + timedelta(days=7)).isoformat()
    docs = "".join(
        "<document><guid>%s-%d</guid><createDateTime>%s</createDateTime><fileName>%s</fileName>"
        "<description>%s</description><url>%s/223/purchase/public/download/download.html?id=%s%d</url></document>"
        % (rn, i, pub, name, name, SITE, rn, i)
        for i, name in ((1, "Извещение_%s.txt" % rn), (2, "Котировочная_заявка_%s.txt" % rn)))
    return (
        '<ns2:purchaseNotice xmlns:ns2="http://zakupki.gov.ru/223fz/purchase/1">'
        "<ns2:registrationNumber>%(rn)s</ns2:registrationNumber>"
        "<ns2:urlOOS>%(site)s/223/purchase/public/purchase/info/common-info.html?regNumber=%(rn)s</ns2:urlOOS>"
        "<ns2:name>Поставка товаров по закупке %(rn)s</ns2:name>"
        "<ns2:customer><mainInfo><fullName>ООО Заказчик %(rn)s</fullName><shortName>Заказчик %(rn)s</shortName>"
        "<inn>77%(inn)08d</inn><kpp>770101001</kpp><legalAddress>г. Москва, ул. Тестовая, д. 1</legalAddress>"
        "<postalAddress>г. Москва, ул. Тестовая, д. 1</postalAddress></mainInfo></ns2:customer>"
        "<ns2:placer><mainInfo><fullName>ООО Заказчик %(rn)s</fullName><shortName>Заказчик %(rn)s</shortName>"
        "<inn>77%(inn)08d</inn></mainInfo></ns2:placer>"
        "<ns2:purchaseMethodCode>4</ns2:purchaseMethodCode>"
        "<ns2:purchaseCodeName>Запрос котировок</ns2:purchaseCodeName>"
        "<ns2:publicationDateTime>%(pub)s</ns2:publicationDateTime>"
        "<ns2:modificationDate>%(pub)s</ns2:modificationDate>"
        "<ns2:submissionCloseDateTime>%(close)s</ns2:submissionCloseDateTime>"
        "<ns2:quotationExaminationTime>%(close)s</ns2:quotationExaminationTime>"
        "<ns2:contact><firstName>Иван</firstName><middleName>Иванович</middleName><lastName>Петров</lastName>"
        "<phone>+7 495 000-00-00</phone><email>contact%(rn)s@customer.example</email></ns2:contact>"
        "<ns2:status>P</ns2:status><ns2:version>1</ns2:version>"
        "<ns2:attachments>%(docs)s</ns2:attachments>"
        "<ns2:lots><lot><guid>%(rn)s-lot-1</guid><ordinalNumber>1</ordinalNumber><lotData>"
        "<subject>Поставка товаров по закупке %(rn)s</subject><currency><code>RUB</code><name>Российский рубль</name></currency>"
        "<initialSum>%(sum)d.00</initialSum><deliveryPlace><address>г. Москва, ул. Тестовая, д. 1</address></deliveryPlace>"
        "</lotData></lot></ns2:lots>"
        "</ns2:purchaseNotice>"
        % dict(rn=rn, site=SITE, inn=n % 10**8, pub=pub, close=close, docs=docs, sum=(n % 900 + 100) * 1000))


def print_form(nid):
    rn = nid[1:] if len(nid) > 1 else nid
    xml = notice_xml(rn).replace("<", "&lt;").replace(">", "&gt;")
    return "<html><body><div id=\"tabs-2\"><pre>%s</pre></div></body></html>" % xml


class Site(BaseHTTPRequestHandler):
    def do_GET(self):
        url = urlsplit(self.path)
        q = {k: v[0] for k, v in parse_qs(url.query, keep_blank_values=True).items()}
        p = url.path
        if p in ("/epz/order/quicksearch/search_eis.html", "/epz/order/extendedsearch/results.html"):
            self.answer(200, "text/html; charset=utf-8", results_page(q.get("searchString", "")).encode())
        elif p == "/223/purchase/public/notification/print-form/show.html" and q.get("noticeId", "").isdigit():
            self.answer(200, "text/html; charset=utf-8", print_form(q["noticeId"]).encode())
        elif p == "/223/purchase/public/download/download.html" and q.get("id"):
            self.attachment("doc223", "223-ФЗ", q["id"])
        elif p == "/44fz/filestore/public/1.0/download/priz/file.html" and q.get("uid"):
            self.attachment("doc44", "44-ФЗ", q["uid"])
        else:
            self.answer(404, "text/plain; charset=utf-8", b"not found\n")

    def attachment(self, prefix, law, ident):
        name = "%s_%s.txt" % (prefix, re.sub(r"[^A-Za-z0-9_.-]", "_", ident)[:80])
        body = ("Документ закупки (%s)\r\nИдентификатор: %s\r\nФайл: %s\r\nКонтрольная сумма: %08x\r\n"
                % (law, ident, name, zlib.crc32(ident.encode()))).encode("utf-8")
        self.answer(200, "application/download", body, {"Content-Disposition": 'attachment; filename="%s"' % name})

    def answer(self, status, ctype, body, headers=None):
        self.send_response(status)
        self.send_header("Content-Type", ctype)
        self.send_header("Content-Length", str(len(body)))
        for k, v in (headers or {}).items():
            self.send_header(k, v)
        self.end_headers()
        self.wfile.write(body)

    def log_request(self, code="-", size="-"):
        with open(LOG, "a", encoding="utf-8") as f:
            f.write("%s %s %s\n" % (self.command, self.path, code))


if __name__ == "__main__":
    port = int(sys.argv[1]) if len(sys.argv) > 1 else 80
    ThreadingHTTPServer(("127.0.0.1", port), Site).serve_forever()
