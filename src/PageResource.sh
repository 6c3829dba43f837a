#!/bin/bash
# Writes the page's string resource for the build: the markup file holds the static markup as
# fragments, each headed by "#### offset" of its slot as the page class writes it, the last head
# being the end. Each fragment is padded with spaces before its last line to its slot's length,
# and the whole becomes the ASP.NET string resource (type 0xEBB, name 101) of a Win32 .res file.
# Usage: PageResource.sh MARKUP PAGECLASS RESFILE
set -eu
export LC_ALL=C
markup=$1 page=$2 res=$3
slots=$({ echo 0; grep -o 'WriteUTF8ResourceString(__w, [0-9]*, [0-9]*' "$page" | awk -F', ' '{ print $2 + $3 }'; } | sort -nu | tr '\n' ' ')
heads=$(sed -n 's/^#### \([0-9]*\)\r*$/\1/p' "$markup" | tr '\n' ' ')
if [ "$slots" != "$heads" ]; then
    echo "$markup: error: the heads ($heads) are not the slots of $page ($slots)" >&2
    exit 1
fi
awk -v markup="$markup" '
    function put(   pad, cut, i) {
        if (length(frag) > size) { printf "%s: error: the fragment at %d is %d bytes, longer than its slot of %d\n", markup, start, length(frag), size > "/dev/stderr"; exit 1 }
        cut = 0
        for (i = length(frag); i > 0; i--) if (substr(frag, i, 1) == "\n") { cut = i; break }
        pad = sprintf("%" (size - length(frag)) "s", "")
        printf "%s%s%s", substr(frag, 1, cut), pad, substr(frag, cut + 1)
    }
    { sub(/\r$/, "") }
    /^#### [0-9]+$/ { if (started) { size = $2 - start; put() } start = $2; frag = ""; started = 1; first = 1; next }
    started { frag = frag (first ? "" : "\r\n") $0; first = 0 }
' "$markup" > "$res.data"
le32() { printf "$(printf '\\x%02x\\x%02x\\x%02x\\x%02x' $(($1 & 255)) $(($1 >> 8 & 255)) $(($1 >> 16 & 255)) $(($1 >> 24 & 255)))"; }
size=$(stat -c %s "$res.data")
{
    le32 0; le32 32; printf '\xff\xff\x00\x00\xff\xff\x00\x00'; le32 0; le32 0; le32 0; le32 0
    le32 "$size"; le32 32; printf '\xff\xff\xbb\x0e\xff\xff\x65\x00'; le32 0; printf '\x30\x00\x00\x00'; le32 0; le32 0
    cat "$res.data"
    head -c $(((4 - size % 4) % 4)) /dev/zero
} > "$res"
rm "$res.data"
