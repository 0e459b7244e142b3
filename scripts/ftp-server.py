#!/usr/bin/python3
# FTP server on localhost for the program's FTP jobs (fleet upload, remote downloads), from Debian's
# python3-pyftpdlib. Users are configured in $OBRATOR_DATA/ftp/users.txt ("user:password" a line, read at each
# login; created with the user obrator:obrator when absent); each user has the folder $OBRATOR_DATA/ftp/<user>.
# Usage: ftp-server.py <port>   (scripts/servers.sh ftp starts it)
import os, sys
from pyftpdlib.authorizers import DummyAuthorizer, AuthenticationFailed
from pyftpdlib.handlers import FTPHandler
from pyftpdlib.servers import FTPServer

ROOT = os.path.join(os.environ.get("OBRATOR_DATA") or os.path.expanduser("~/.obrator"), "ftp")
USERS = os.path.join(ROOT, "users.txt")


def configured_users():
    users = {}
    with open(USERS, encoding="utf-8") as f:
        for line in f:
            line = line.strip()
            if line and not line.startswith("#") and ":" in line:
                name, password = line.split(":", 1)
                users[name] = password
    return users


class FileAuthorizer(DummyAuthorizer):
    """Reads users.txt at each login, so users added while it runs can log in."""

    def validate_authentication(self, username, password, handler):
        users = configured_users()
        if users.get(username) != password:
            raise AuthenticationFailed("Authentication failed.")
        home = os.path.join(ROOT, username)
        os.makedirs(home, exist_ok=True)
        if self.has_user(username):
            self.remove_user(username)
        self.add_user(username, password, home, perm="elradfmwMT")


def main():
    port = int(sys.argv[1]) if len(sys.argv) > 1 else 2121
    os.makedirs(ROOT, exist_ok=True)
    if not os.path.exists(USERS):
        with open(USERS, "w", encoding="utf-8") as f:
            f.write("obrator:obrator\n")
    handler = FTPHandler
    handler.authorizer = FileAuthorizer()
    handler.passive_ports = range(60000, 60100)
    server = FTPServer(("127.0.0.1", port), handler)
    server.serve_forever()


if __name__ == "__main__":
    main()
