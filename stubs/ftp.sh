#!/usr/bin/env bash
# Stand-in for the FTP server of the menu update (Startmeny.uppdateramenyprogram): pyftpdlib on
# port 21, the code's host name pointed at 127.0.0.1 by a hosts entry, serving the menu program
# stand-in at the path the code names, and taking any login as it is sent.
set -e
here=$(cd "$(dirname "$0")" && pwd)
host=ftp.vendor.example
root=/var/tmp/vrec-ftp
grep -q " $host\$" /etc/hosts || echo "127.0.0.1 $host" >> /etc/hosts
mkdir -p "$root/vendor.example/downloads"
cp "$here/DradariaMeny/bin/Debug/net48/DradariaMeny.exe" "$root/vendor.example/downloads/DradariaMeny.exe"
if ! (exec 3<>/dev/tcp/127.0.0.1/21) 2>/dev/null; then
  nohup /usr/bin/python3 - "$root" >/var/tmp/vrec-ftp.log 2>&1 <<'PY' &
import sys
from pyftpdlib.authorizers import DummyAuthorizer
from pyftpdlib.handlers import FTPHandler
from pyftpdlib.servers import FTPServer

class AnyLogin(DummyAuthorizer):
    def validate_authentication(self, username, password, handler):
        pass
    def get_home_dir(self, username):
        return sys.argv[1]
    def has_perm(self, username, perm, path=None):
        return perm in "elr"
    def get_perms(self, username):
        return "elr"
    def get_msg_login(self, username):
        return "Välkommen"
    def get_msg_quit(self, username):
        return "Hej då"

FTPHandler.authorizer = AnyLogin()
FTPServer(("127.0.0.1", 21), FTPHandler).serve_forever()
PY
  for i in $(seq 40); do (exec 3<>/dev/tcp/127.0.0.1/21) 2>/dev/null && break; sleep 0.25; done
fi
