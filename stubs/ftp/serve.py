# Stand-in for the procurement FTP ftp.zakupki.gov.ru: fills the templates in tree/ with dates relative to today, zips each "*.zip" folder into an archive under /tmp/tenderman-ftp (or argv[1]) and serves that tree read-only on 127.0.0.1:21 with pyftpdlib (users free/free for 44-FZ, fz223free/fz223free for 223-FZ).
# Placeholders, in folder names, file names and XML alike: {D-6} -> yyyyMMdd of today minus 6 days; {D+8T09:00} -> yyyy-MM-ddT09:00:00+03:00. Run with Debian's /usr/bin/python3 (python3-pyftpdlib).
import datetime, os, re, shutil, sys, zipfile
from pyftpdlib.authorizers import DummyAuthorizer
from pyftpdlib.handlers import FTPHandler
from pyftpdlib.servers import FTPServer

TREE = os.path.join(os.path.dirname(os.path.abspath(__file__)), "tree")
ROOT = sys.argv[1] if len(sys.argv) > 1 else "/tmp/tenderman-ftp"
TODAY = datetime.date.today()


def fill(text):
    def one(m):
        d = TODAY + datetime.timedelta(days=int(m.group(1) or 0))
        return d.strftime("%Y-%m-%dT") + m.group(2) + ":00+03:00" if m.group(2) else d.strftime("%Y%m%d")
    return re.sub(r"\{D([+-]\d+)?(?:T(\d\d:\d\d))?\}", one, text)


shutil.rmtree(ROOT, ignore_errors=True)
for folder, subfolders, files in os.walk(TREE):
    rel = os.path.relpath(folder, TREE)
    if folder.endswith(".zip"):  # a template folder named like an archive becomes that archive
        subfolders[:] = []
        with zipfile.ZipFile(os.path.join(ROOT, fill(rel)), "w", zipfile.ZIP_DEFLATED) as z:
            for f in sorted(files):
                with open(os.path.join(folder, f), encoding="utf-8") as src:
                    z.writestr(fill(f), fill(src.read()))
    else:
        os.makedirs(os.path.join(ROOT, fill(rel)), exist_ok=True)
# Every region gets all the folders the client lists, empty where the templates have no archive.
for law, folders in (("fcs_regions", ("notifications/currMonth", "protocols/currMonth")),
                     ("out/published", ("purchaseNotice/daily", "purchaseProtocol/daily"))):
    for region in os.listdir(os.path.join(ROOT, law)):
        for f in folders:
            os.makedirs(os.path.join(ROOT, law, region, f), exist_ok=True)


class Handler(FTPHandler):
    # NLST <path> answers "<path>/<name>" lines, the form the client expects: it takes getrightpart()
    # of every listed name, and its 223-FZ pass builds ".../out/published/" & "<listed name>/daily".
    def pre_process_command(self, line, cmd, arg):
        self.nlst_prefix = arg.rstrip("/") + "/" if cmd == "NLST" and arg and not arg.startswith("-") else ""
        return FTPHandler.pre_process_command(self, line, cmd, arg)

    def push_dtp_data(self, data, isproducer=False, file=None, cmd=None):
        if cmd == "NLST" and self.nlst_prefix:
            data = b"".join(self.nlst_prefix.encode() + n + b"\r\n" for n in data.splitlines())
        return FTPHandler.push_dtp_data(self, data, isproducer, file, cmd)


users = DummyAuthorizer()
for login in ("free", "fz223free"):
    users.add_user(login, login, ROOT, perm="elr")
Handler.authorizer = users
Handler.passive_ports = range(30000, 30100)
FTPServer(("127.0.0.1", 21), Handler).serve_forever()
