#!/usr/bin/env python3
"""Stand-in for the Windows registry entries that a plugged-in module leaves (stubs/device).

The program finds its port only in the registry (frmMain.ReadPort): subkeys of
HKLM\\<UsbKey> whose name contains the model, each with "Device Parameters\\PortName", matched
against the values named "\\Device\\USBSER..." of HKLM\\HARDWARE\\DEVICEMAP\\SERIALCOMM. Mono keeps
the registry in files under MONO_REGISTRY_PATH: <folder>/LocalMachine/<key path, lower case>/
values.xml. It opens a subkey by its lower-case name but lists subkeys by their folder names,
so the subkey also gets a link under its own-case name, which is what the listing shows.

Usage: python3 fill_registry.py FOLDER PORTNAME [--usb-key KEY] [--model MODEL]
"""
import argparse
import os
import shutil
from xml.sax.saxutils import escape, quoteattr


def key_dir(folder, key):
    return os.path.join(folder, "LocalMachine", *[p for p in key.replace("\\", "/").lower().split("/") if p])


def write_values(path, values):
    os.makedirs(path, exist_ok=True)
    body = "".join('<value name=%s\ntype="string">%s</value>\n' % (quoteattr(n), escape(v)) for n, v in values)
    with open(os.path.join(path, "values.xml"), "w") as f:
        f.write("<values>\n" + body + "</values>\n")


def main():
    ap = argparse.ArgumentParser(description=__doc__.split("\n")[0])
    ap.add_argument("folder")
    ap.add_argument("port")
    ap.add_argument("--usb-key", default="YOUR_USB_KEY", help="clsDataCfgV2_0_0.UsbKey")
    ap.add_argument("--model", default="CL27", help="clsDataCfgV2_0_0.Model")
    a = ap.parse_args()

    usb = key_dir(a.folder, a.usb_key)
    comm = key_dir(a.folder, "HARDWARE\\DEVICEMAP\\SERIALCOMM")
    for d in (usb, comm):
        shutil.rmtree(d, ignore_errors=True)
    sub = a.model + "_0001"
    write_values(os.path.join(usb, sub.lower(), "device parameters"), [("PortName", a.port)])
    if sub != sub.lower():
        os.symlink(sub.lower(), os.path.join(usb, sub))
    write_values(comm, [("\\Device\\USBSER000", a.port)])


if __name__ == "__main__":
    main()
