# The local FTP server of UpdateTests (Debian's python3-pyftpdlib): one user, read-only, 127.0.0.1:21.
# Usage: /usr/bin/python3 ftpserver.py ROOT USER PASSWORD
import sys
from pyftpdlib.authorizers import DummyAuthorizer
from pyftpdlib.handlers import FTPHandler
from pyftpdlib.servers import FTPServer


class Handler(FTPHandler):
    def ftp_SIZE(self, path):
        # Mono's FtpWebRequest asks SIZE before any TYPE I; answer it as a binary size.
        self._current_type = 'i'
        return FTPHandler.ftp_SIZE(self, path)


root, user, password = sys.argv[1:4]
Handler.authorizer = DummyAuthorizer()
Handler.authorizer.add_user(user, password, root, perm='elr')
FTPServer(('127.0.0.1', 21), Handler).serve_forever()
