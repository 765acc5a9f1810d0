#!/usr/bin/env python3
# Stand-in for the mail server that SMTP_SERVER names: accepts every message on 127.0.0.1:25 (or the
# port given) and writes each one as a file into the folder given, for runs and tests to read.
import asyncore, os, sys, time, warnings
warnings.simplefilter('ignore', DeprecationWarning)
import smtpd

folder, port = sys.argv[1], int(sys.argv[2]) if len(sys.argv) > 2 else 25
os.makedirs(folder, exist_ok=True)


class Sink(smtpd.SMTPServer):
    def process_message(self, peer, mailfrom, rcpttos, data, **kwargs):
        name = os.path.join(folder, '%.6f.eml' % time.time())
        with open(name, 'wb') as f:
            f.write(('X-Envelope-From: %s\nX-Envelope-To: %s\n' % (mailfrom, ', '.join(rcpttos))).encode())
            f.write(data if isinstance(data, bytes) else data.encode())


Sink(('127.0.0.1', port), None, decode_data=False)
asyncore.loop()
