#!/usr/bin/env python3
"""PCM device stand-in: plays the Pump Condition Monitor on a pseudo terminal for tests and tries.

It is not the device's firmware. It links the pty at PATH (default /dev/ttyUSB0), echoes each command
line that ends in CR, answers it in lines ending in CR LF and ends every reply with the prompt '#'.
Its state (log, ID string, locked) lives in memory while it runs.
"""
import argparse
import os
import pty
import signal
import sys
import tty

parser = argparse.ArgumentParser(description=__doc__.splitlines()[0])
parser.add_argument("path", nargs="?", default="/dev/ttyUSB0")
parser.add_argument("--serial", default="PCM-000123")
parser.add_argument("--password", default="PCM_PASSWORD")
args = parser.parse_args()

DEFAULT_ID, DEFAULT_LOG = "Pump Station 1", 250
state = {"id": DEFAULT_ID, "log": DEFAULT_LOG, "locked": True, "password_next": False}


def answer(line):
    """The reply lines to one command line, and whether the command line is echoed."""
    if state["password_next"]:
        state["password_next"] = False
        if line != args.password:
            return ["Incorrect password"], False
        state["locked"] = False
        return ["Unlocked"], False
    command, _, value = line.partition(" ")
    command = command.upper()
    if command == "INFO":
        return ["PCM stand-in, firmware 1.0, %d log records" % state["log"]], True
    if command == "SNUM":
        return [args.serial], True
    if command == "UNLOCK":
        state["password_next"] = True
        return ["Password?"], True
    if command not in ("IDSTRING", "ERASE", "FACTORY"):
        return ["Unknown command: " + command], True
    if state["locked"] and (value or command != "IDSTRING"):
        return ["Locked: UNLOCK first"], True
    if command == "IDSTRING" and value:
        state["id"] = value
    elif command == "ERASE":
        state["log"] = 0
        return ["Erase OK"], True
    elif command == "FACTORY":
        state["id"] = DEFAULT_ID
        return ["Factory defaults restored"], True
    return ["ID String: " + state["id"]], True


master, slave = pty.openpty()
tty.setraw(slave)  # the slave stays open here too, so the master reads on when the program closes the port
if os.path.islink(args.path):
    os.remove(args.path)
os.symlink(os.ttyname(slave), args.path)
signal.signal(signal.SIGTERM, lambda *_: sys.exit(0))  # unlinks PATH on a plain kill too
print("PCM stand-in on", args.path, flush=True)

pending = b""
try:
    while True:
        pending += os.read(master, 1024)
        while b"\r" in pending:
            raw, pending = pending.split(b"\r", 1)
            line = raw.decode("ascii", "replace").strip()
            if not line and not state["password_next"]:
                os.write(master, b"#")  # a bare CR wakes the prompt
                continue
            lines, echo = answer(line)
            os.write(master, ("\r\n".join(([line] if echo else [""]) + lines) + "\r\n#").encode("ascii"))
finally:
    os.remove(args.path)
