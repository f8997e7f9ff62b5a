#!/bin/sh
# Stand-in for the FITS Header Check tool (fitsHeaderCheck.exe) listed in Tools.txt.
# An outside program: this plain script only says what it is and what it was asked, then exits 0.
echo "fitsHeaderCheck stand-in: started with '$*'; nothing to do here."
exit 0
