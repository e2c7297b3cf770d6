#!/usr/bin/env python3
"""Stand-in for the account / update web service (UpdateService1.Service, SOAP 1.1,
namespace http://syravio.org/) that ProductTesting signs in to. The real sign-in server
can't be had; this one answers the operations the client calls, on 127.0.0.1.

Users live in a small text file, one "name<TAB>password" a line (default: users.txt beside
this file, user test / 123456). UserImprovePlan appends to improveplan.txt beside the users
file. GetVersion answers --version (default 1.0.0.0, the version UpdateList.xml ships).

    python3 stubs/account/account_service.py [--port 8731] [--users FILE] [--version 1.0.0.0]
"""
import argparse, os, sys
import xml.etree.ElementTree as ET
from http.server import BaseHTTPRequestHandler, ThreadingHTTPServer
from xml.sax.saxutils import escape

NS = "http://syravio.org/"
SOAP = "http://schemas.xmlsoap.org/soap/envelope/"


def load_users(path):
    users = {}
    with open(path, encoding="utf-8") as f:
        for line in f:
            if "\t" in line:
                name, pwd = line.rstrip("\n").split("\t", 1)
                users[name] = pwd
    return users


def save_users(path, users):
    with open(path, "w", encoding="utf-8") as f:
        for name, pwd in users.items():
            f.write(f"{name}\t{pwd}\n")


def answer(op, a, args):
    """The result of operation op with arguments a (dict of text)."""
    users = load_users(args.users)
    name = a.get("UserName", "")
    if op == "GetVersion":
        return args.version
    if op == "UserLogin":
        return name in users and users[name] == a.get("UserPwd", "")
    if op == "UserExists":
        return name in users
    if op == "UserRegister":
        if not name or name in users:
            return False
        users[name] = a.get("UserPwd", "")
        save_users(args.users, users)
        return True
    if op == "UserModiPwd":
        if name not in users:
            return False
        users[name] = a.get("NewPwd", "")
        save_users(args.users, users)
        return True
    if op == "UserFindPwd":
        return f"您的密码是：{users[name]}" if name in users else "用户不存在"
    if op == "UserImprovePlan":
        plans = os.path.join(os.path.dirname(os.path.abspath(args.users)), "improveplan.txt")
        with open(plans, "a", encoding="utf-8") as f:
            f.write("\t".join(a.get(k, "") for k in ("UserName", "plan", "Tel", "Email", "Contact")) + "\n")
        return True
    return None


class Handler(BaseHTTPRequestHandler):
    def do_POST(self):
        body = self.rfile.read(int(self.headers.get("Content-Length", 0)))
        try:
            call = ET.fromstring(body).find(f"{{{SOAP}}}Body")[0]
            op = call.tag.split("}")[-1]
            a = {c.tag.split("}")[-1]: (c.text or "") for c in call}
            result = answer(op, a, self.server.args)
        except Exception as e:  # a malformed request
            op, result = None, None
            sys.stderr.write(f"bad request: {e}\n")
        if result is None:
            self.reply(500, f'<soap:Fault><faultcode>soap:Client</faultcode><faultstring>unknown operation</faultstring></soap:Fault>')
            return
        text = ("true" if result else "false") if isinstance(result, bool) else escape(result)
        self.reply(200, f'<{op}Response xmlns="{NS}"><{op}Result>{text}</{op}Result></{op}Response>')

    def reply(self, code, inner):
        data = ('<?xml version="1.0" encoding="utf-8"?>'
                f'<soap:Envelope xmlns:soap="{SOAP}"><soap:Body>{inner}</soap:Body></soap:Envelope>').encode()
        self.send_response(code)
        self.send_header("Content-Type", "text/xml; charset=utf-8")
        self.send_header("Content-Length", str(len(data)))
        self.end_headers()
        self.wfile.write(data)


def main():
    p = argparse.ArgumentParser(description=__doc__.splitlines()[0])
    p.add_argument("--port", type=int, default=8731)
    p.add_argument("--users", default=os.path.join(os.path.dirname(os.path.abspath(__file__)), "users.txt"))
    p.add_argument("--version", default="1.0.0.0")
    args = p.parse_args()
    srv = ThreadingHTTPServer(("127.0.0.1", args.port), Handler)
    srv.args = args
    print(f"account service on http://127.0.0.1:{args.port}/Service.asmx", flush=True)
    srv.serve_forever()


if __name__ == "__main__":
    main()
