#!/usr/bin/env python3
"""GSM modem stand-in (the device is not rebuilt): opens a pseudo-terminal, links it at the path
given on the command line, and answers as a modem in SMS text mode: OK to AT commands, "> " to
AT+CMGS="number" (ERROR when the number is empty), then "+CMGS: n" and OK once the text's Ctrl-Z
arrives. Prints each message it receives with its number."""
import os
import pty
import re
import sys
import tty


def main(link):
    master, slave = pty.openpty()
    tty.setraw(slave)  # no echo of the answers back to this side; the slave stays open meanwhile
    if os.path.lexists(link):
        os.remove(link)
    os.symlink(os.ttyname(slave), link)
    print("modem on", link, flush=True)
    received, number, sent = b"", None, 0
    while True:
        received += os.read(master, 1024)
        while True:
            if number is not None and b"\x1a" in received:
                text, received = received.split(b"\x1a", 1)
                sent += 1
                print("SMS to %s: %s" % (number, text.decode("utf-8", "replace")), flush=True)
                os.write(master, b"\r\n+CMGS: %d\r\n\r\nOK\r\n" % sent)
                number = None
            elif number is None and b"\r" in received:
                line, received = received.split(b"\r", 1)
                command = line.strip().decode("utf-8", "replace")
                send = re.fullmatch(r'AT\+CMGS="(.*)"', command, re.IGNORECASE)
                if send and send.group(1):
                    number = send.group(1)
                    os.write(master, b"\r\n> ")
                elif command and (send or not command.upper().startswith("AT")):
                    os.write(master, b"\r\nERROR\r\n")
                elif command:
                    os.write(master, b"\r\nOK\r\n")
            else:
                break


if __name__ == "__main__":
    main(sys.argv[1])
