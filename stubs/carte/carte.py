#!/usr/bin/env python3
# Stand-in for the relay card (a device): a pseudo-terminal linked at /tmp/webdomotic/COM1.
# It reads frames 42, 42, state, 35, writes the last state byte to /tmp/webdomotic/COM1.etat
# (as a decimal number) and answers each frame with a header byte, then analog values 1 and 2
# read from /tmp/webdomotic/COM1.valeurs ("v1 v2", 0..255; 0 0 when absent).
import os, pty, tty

dossier = '/tmp/webdomotic'
os.makedirs(dossier, exist_ok=True)
maitre, esclave = pty.openpty()
tty.setraw(esclave)
lien = os.path.join(dossier, 'COM1')
if os.path.lexists(lien):
    os.remove(lien)
os.symlink(os.ttyname(esclave), lien)

trame = []
while True:
    trame = (trame + list(os.read(maitre, 64)))
    while len(trame) >= 4:
        if trame[0] == 42 and trame[1] == 42 and trame[3] == 35:
            with open(lien + '.etat', 'w') as f:
                f.write('%d\n' % trame[2])
            try:
                with open(lien + '.valeurs') as f:
                    v1, v2 = (int(v) & 255 for v in f.read().split()[:2])
            except (OSError, ValueError):
                v1, v2 = 0, 0
            os.write(maitre, bytes([0xAA, v1, v2]))
            trame = trame[4:]
        else:
            trame = trame[1:]
