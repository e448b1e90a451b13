#!/bin/sh
# Installs from Debian's packages (as root) what Tikz-Baum needs besides the .NET SDK: Mono,
# a display and drawing for Windows Forms, pdflatex with TikZ for the MiKTeX stand-in, and
# xdg-open with mupdf to show the test PDF.
set -e
apt-get update
DEBIAN_FRONTEND=noninteractive apt-get install -y --no-install-recommends mono-complete xvfb xauth \
  libgdiplus texlive-latex-base texlive-pictures xdg-utils mupdf procps util-linux
