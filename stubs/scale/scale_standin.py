#!/usr/bin/env python3
"""Stand-in for the serial scale (a device, not rebuilt).

Opens a pseudo-terminal, links its port to the path given at the start and answers every
"Sx\\r\\n" request with one weight line the way the scale sends it: sign, spaces, value, unit
(g or kg), CR LF, e.g. "+   1250 g\\r\\n". Runs until it is killed.

    scale_standin.py --link /tmp/scale0 --weight 1250 --unit g
"""
import argparse, os, select, signal, sys, tty

def main():
    parser = argparse.ArgumentParser()
    parser.add_argument("--link", required=True, help="path the port is linked to")
    parser.add_argument("--weight", default="1250", help="the weight the scale shows")
    parser.add_argument("--unit", default="g", choices=["g", "kg"])
    parser.add_argument("--sign", default="+", choices=["+", "-"])
    args = parser.parse_args()

    master, slave = os.openpty()
    tty.setraw(slave)
    if os.path.lexists(args.link):
        os.remove(args.link)
    os.symlink(os.ttyname(slave), args.link)
    signal.signal(signal.SIGTERM, lambda *_: sys.exit(0))
    line = "%s%8s %s\r\n" % (args.sign, args.weight, args.unit)
    print("scale stand-in on %s -> %s answers %r" % (args.link, os.ttyname(slave), line), flush=True)
    pending = b""
    try:
        while True:
            select.select([master], [], [])
            pending += os.read(master, 1024)
            while b"\n" in pending:
                request, pending = pending.split(b"\n", 1)
                if request.strip() == b"Sx":
                    os.write(master, line.encode("ascii"))
    finally:
        if os.path.islink(args.link):
            os.remove(args.link)

if __name__ == "__main__":
    main()
