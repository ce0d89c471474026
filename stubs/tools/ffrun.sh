# Helper of the stand-ins in this folder, not a tool of the program. ffrun AWK FFMPEG-ARGS... runs the
# Debian ffmpeg with its key=value progress report on a pipe (its log stays on stderr), lets the awk
# program turn the report into the progress line the program parses for the stood-in tool, and returns
# ffmpeg's exit status.
ffrun() {
	ffrun_awk=$1; shift
	ffrun_rc=$(mktemp)
	{ ffmpeg -hide_banner -nostats -progress pipe:1 -y "$@"; echo $? >"$ffrun_rc"; } | awk -F= "$ffrun_awk"
	read ffrun_status <"$ffrun_rc"; rm -f "$ffrun_rc"
	return "$ffrun_status"
}
# add ARG...: appends each argument, shell-quoted, to $ffargs, for: eval "ffrun \"\$awk\" $ffargs".
add() { for a; do ffargs="$ffargs '$(printf '%s' "$a" | sed "s/'/'\\\\''/g")'"; done; }
