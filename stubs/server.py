#!/usr/bin/env python3
"""Stand-in for the product's server (the AWC / cloud pages under /Data/), written from its callers:
011 Client.vb and Licensing.vb, 001 Client.vb, 005 InitialBackup.vb. It serves HTTP (port 80) and
HTTPS (port 443, certificate from stubs/start.sh) for every host name /etc/hosts points here.

Every request is a POST of UTF-8 text/xml whose root holds CompanyID and ComputerID.

Data folder: STUB_DATA, default stubs/server/data/. One folder per company (its name is the CompanyID):
  jobs.txt          jobs a computer gets until it sends its own: one a line, fields |, as in Jobs.txt
  apppass.txt       the app password
  email.txt         e-mail settings, one a line: job|sender|recipient|smtp server|port|user|password
  rsync.txt         rsync server modules, one a line: name|comment|path|user|password
  destinations.txt  backup destinations, one a line: label|type|path|user|pass
  update/version.txt  the newest version; update/files/* its files, served as GET /873283/<company>/<file>
Written by the server, per computer, in <company>/computers/<ComputerID>/:
  jobs.txt (from _Update_Jobs_V2.php; then served instead of the company's), details.xml
  (_Send_ComputerDetails.php), logs.xml (each _Send_LogDetails*.php appended), version.txt (reported
  version), license.xml (last licence request), fetched.json (what it last fetched, for _CheckUpdate.php).
"""
import hashlib, json, os, re, ssl, sys, threading
from http.server import BaseHTTPRequestHandler, ThreadingHTTPServer

HERE = os.path.dirname(os.path.abspath(__file__))
DATA = os.environ.get("STUB_DATA", os.path.join(HERE, "server", "data"))
CERT = os.path.join(HERE, "server", "tls")


def field(body, tag):
    m = re.search("<%s>(.*?)</%s>" % (tag, tag), body, re.S)
    return m.group(1).strip() if m else ""


def safe(name):
    return name if re.fullmatch(r"[\w.\- ]+", name or "") and name not in (".", "..") else None


def read(path):
    try:
        with open(path, encoding="utf-8") as f:
            return f.read()
    except OSError:
        return ""


def lines(path):
    return [l for l in read(path).splitlines() if l.strip()]


def write(path, text, mode="w"):
    os.makedirs(os.path.dirname(path), exist_ok=True)
    with open(path, mode, encoding="utf-8") as f:
        f.write(text)


def version_key(v):
    return [int(p) if p.isdigit() else p for p in re.split(r"[.]", v.strip())]


class Company:
    def __init__(self, cid, computer):
        self.dir = os.path.join(DATA, cid)
        self.pc = os.path.join(self.dir, "computers", safe(computer) or "_none")

    def jobs(self):
        own = os.path.join(self.pc, "jobs.txt")
        return lines(own if os.path.exists(own) else os.path.join(self.dir, "jobs.txt"))

    def items(self):
        """What each _Get_ page gives this computer, keyed as in fetched.json."""
        return {"jobs": "\n".join(self.jobs()), "email": read(os.path.join(self.dir, "email.txt")),
                "pass": read(os.path.join(self.dir, "apppass.txt")), "rsync": read(os.path.join(self.dir, "rsync.txt"))}

    def fetched(self, key=None, value=None):
        path = os.path.join(self.pc, "fetched.json")
        state = json.loads(read(path) or "{}")
        if key:
            state[key] = hashlib.sha1(value.encode()).hexdigest()
            write(path, json.dumps(state))
        return state

    def changed(self):
        state, now = self.fetched(), self.items()
        return [k for k in now if state.get(k) != hashlib.sha1(now[k].encode()).hexdigest()]


def answer(page, body):
    """Returns the reply text for a page, or None for an unknown page."""
    cid, computer = field(body, "CompanyID"), field(body, "ComputerID")
    if page == "_LicenseCheck.php":  # the licence server always refuses: fewer than four #-fields
        if safe(cid) and os.path.isdir(os.path.join(DATA, cid)):
            write(os.path.join(Company(cid, computer).pc, "license.xml"), body)
        return "Refused#NoLicence"
    known = bool(safe(cid)) and os.path.isdir(os.path.join(DATA, cid))
    if page == "_VerifyCompanyID.php":
        return "Exist" if known else "NotFound"
    if not known:
        return "NotFound" if page in STORE or page == "_CheckUpdate.php" else ""
    c = Company(cid, computer)
    items = c.items()
    if page == "_CheckUpdate.php":
        changed = c.changed()
        for code, keys in (("1001", ("jobs", "email")), ("1002", ("pass",)), ("1003", ("rsync",))):
            if any(k in changed for k in keys):
                return code
        return "0000"
    if page in ("_Get_Jobs_V2.php", "_Get_Jobs.php"):
        c.fetched("jobs", items["jobs"])
        return ("[#]" if page == "_Get_Jobs_V2.php" else "#").join(j + "|" for j in c.jobs())
    if page == "_Get_AppPass.php":
        c.fetched("pass", items["pass"])
        return items["pass"].strip()
    if page == "_Get_Email_Config.php":
        c.fetched("email", items["email"])
        return "#".join(l.replace("|", "D3l1m1t3r") for l in items["email"].splitlines() if l.strip())
    if page == "_Get_RsyncServer.php":
        c.fetched("rsync", items["rsync"])
        return "[000]".join(l.replace("|", "[*RFF*]") for l in items["rsync"].splitlines() if l.strip())
    if page == "_Get_Destination.php":
        return "[#]".join(lines(os.path.join(c.dir, "destinations.txt")))
    if page == "_CheckVersion.php":
        latest = read(os.path.join(c.dir, "update", "version.txt")).strip()
        have = read(os.path.join(c.pc, "version.txt")).strip()
        files = sorted(os.listdir(os.path.join(c.dir, "update", "files"))) if latest else []
        if not latest or (have and version_key(have) >= version_key(latest)):
            return ""
        return "%s|%s|%s" % (latest, cid, "#".join(files))
    if page in STORE:
        STORE[page](c, body)
        return "OK"
    return None


def store_jobs(c, body):
    jobs = [j for j in field(body, "Jobs").split("[#]") if j.strip()]
    write(os.path.join(c.pc, "jobs.txt"), "".join(j + "\n" for j in jobs))
    c.fetched("jobs", "\n".join(jobs))  # the sender has these jobs already


def store_details(c, body):
    write(os.path.join(c.pc, "details.xml"), body)
    if field(body, "Version"):
        write(os.path.join(c.pc, "version.txt"), field(body, "Version"))


STORE = {
    "_Update_Jobs_V2.php": store_jobs,
    "_Send_ComputerDetails.php": store_details,
    "_Send_LogDetails.php": lambda c, b: write(os.path.join(c.pc, "logs.xml"), b + "\n", "a"),
    "_Send_LogDetails_V3.php": lambda c, b: write(os.path.join(c.pc, "logs.xml"), b + "\n", "a"),
    "_UpdateVersion.php": lambda c, b: write(os.path.join(c.pc, "version.txt"), field(b, "NewVersion")),
}


class Handler(BaseHTTPRequestHandler):
    def reply(self, code, data, ctype="text/html; charset=utf-8"):
        self.send_response(code)
        self.send_header("Content-Type", ctype)
        self.send_header("Content-Length", str(len(data)))
        self.end_headers()
        self.wfile.write(data)

    def do_POST(self):
        body = self.rfile.read(int(self.headers.get("Content-Length") or 0)).decode("utf-8", "replace")
        page = self.path.split("?")[0]
        text = answer(page.rsplit("/", 1)[-1], body) if re.fullmatch(r"(/preview)?/Data/\w+\.php", page) else None
        if text is None:
            return self.reply(404, b"Not Found")
        self.reply(200, text.encode("utf-8"))

    def do_GET(self):
        parts = self.path.split("?")[0].strip("/").split("/")
        if len(parts) == 3 and parts[0] == "873283" and safe(parts[1]) and safe(parts[2]):
            path = os.path.join(DATA, parts[1], "update", "files", parts[2])
            if os.path.isfile(path):
                with open(path, "rb") as f:
                    return self.reply(200, f.read(), "application/octet-stream")
        self.reply(404, b"Not Found")


def serve(port, tls):
    httpd = ThreadingHTTPServer(("", port), Handler)
    if tls:
        ctx = ssl.SSLContext(ssl.PROTOCOL_TLS_SERVER)
        ctx.load_cert_chain(os.path.join(CERT, "server.crt"), os.path.join(CERT, "server.key"))
        httpd.socket = ctx.wrap_socket(httpd.socket, server_side=True, do_handshake_on_connect=False)
    httpd.serve_forever()


if __name__ == "__main__":
    http_port, https_port = (int(p) for p in (sys.argv[1:3] if len(sys.argv) > 2 else (80, 443)))
    threading.Thread(target=serve, args=(https_port, True), daemon=True).start()
    serve(http_port, False)
