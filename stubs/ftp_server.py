#!/usr/bin/env python3
# Stand-in for the FTP host that DraviVio.Common.Quartz's MyJob sends the log files to (run.sh maps its name to 127.0.0.1):
# Debian's pyftpdlib on 127.0.0.1:21 (or the port given), taking any user name and password, storing
# the uploads in the folder given, for runs and tests to read.
import os, sys
from pyftpdlib.authorizers import DummyAuthorizer
from pyftpdlib.handlers import FTPHandler
from pyftpdlib.servers import FTPServer

folder, port = sys.argv[1], int(sys.argv[2]) if len(sys.argv) > 2 else 21
os.makedirs(folder, exist_ok=True)


class AnyUser(DummyAuthorizer):
    def validate_authentication(self, username, password, handler):
        if not self.has_user(username):
            self.add_user(username, password, folder, perm='elradfmw')


FTPHandler.authorizer = AnyUser()
FTPServer(('127.0.0.1', port), FTPHandler).serve_forever()
